' Stand-in for Siemens NX: what a part holds (its objects, work layer, layer states, WCS), its text form
' and the snapshots the undo marks keep. Not the real product.

Option Strict Off
Option Explicit On

Imports System.IO

Namespace Global.NXOpen

    Partial Public Class [Part]
        Private ReadOnly _Objects As New List(Of NXObject)

        Public Sub New()
            SetOwningPart(Me)
        End Sub

        ''' <summary>Stand-in only: the objects the part holds, in the order they were added.</summary>
        Public Function Objects() As NXObject()
            SyncLock _Objects
                Return _Objects.ToArray()
            End SyncLock
        End Function

        ''' <summary>Stand-in only: the objects of one class the part holds.</summary>
        Public Function ObjectsOf(Of T As NXObject)() As T()
            SyncLock _Objects
                Return _Objects.OfType(Of T)().ToArray()
            End SyncLock
        End Function

        ''' <summary>Stand-in only: puts a new object into the part, with the part's display defaults.</summary>
        Public Sub AddObject(ByVal o As NXObject)
            SyncLock _Objects
                If o.OwningPart Is Me AndAlso _Objects.Contains(o) Then Return
                _Objects.Add(o)
            End SyncLock
            o.SetOwningPart(Me)
            Dim d As DisplayableObject = TryCast(o, DisplayableObject)
            If d IsNot Nothing Then
                d.Layer = Layers.WorkLayer
                d.Color = Preferences.ObjectPreferences.GetColor(Global.NXOpen.Preferences.PartObject.ObjectType.General)
                d.LineFont = CType(Preferences.ObjectPreferences.GetLineFont(Global.NXOpen.Preferences.PartObject.ObjectType.General), DisplayableObject.ObjectFont)
                d.LineWidth = DisplayableObject.ObjectWidth.Normal
            End If
        End Sub

        ''' <summary>Stand-in only: deletes an object: out of the part, out of every group, out of the registry.</summary>
        Public Sub DeleteObject(ByVal o As NXObject)
            If o Is Nothing OrElse o.IsDeleted Then Return
            o.OnDelete()
            SyncLock _Objects
                _Objects.Remove(o)
                For Each g As Group In _Objects.OfType(Of Group)()
                    g.RemoveMember(o.Tag)
                Next
            End SyncLock
            o.Unregister()
        End Sub

        ''' <summary>Stand-in only: the WCS's coordinate system (kept by the CSYS calls).</summary>
        Public Property WcsTag As Tag

        Friend Sub WriteHeader(ByVal w As PartTextWriter)
            w.WriteLine("part", FullPath)
            w.WriteLine("worklayer", Layers.WorkLayer)
            For Each kv As KeyValuePair(Of Integer, Integer) In Layers.States
                w.WriteLine("layer", kv.Key, kv.Value)
            Next
            If WcsTag <> Tag.Null Then w.WriteLine("wcs", WcsTag)
            MyBase.WriteCommon(w)
        End Sub

        Friend Sub ReadHeader(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader)
            Select Case key
                Case "part" : FullPath = PartText.Text(values(0))
                Case "worklayer" : Layers.WorkLayer = CInt(values(0))
                Case "layer" : Layers.SetState(CInt(values(0)), CInt(values(1)))
                Case "wcs" : WcsTag = r.ToTag(values(0))
                Case Else : MyBase.ReadCommon(key, values, r)
            End Select
        End Sub

        ' ---- undo snapshots ----
        Friend NotInheritable Class Snapshot
            Public Header As New List(Of String())
            Public Items As New List(Of KeyValuePair(Of NXObject, List(Of String())))
        End Class

        Private Shared Function Lines(ByVal write As Action(Of PartTextWriter)) As List(Of String())
            Dim sw As New StringWriter(Globalization.CultureInfo.InvariantCulture)
            write(New PartTextWriter(sw))
            Return sw.ToString().Split({ControlChars.CrLf, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split(" "c)).ToList()
        End Function

        Friend Function TakeSnapshot() As Snapshot
            Dim s As New Snapshot
            s.Header = Lines(AddressOf WriteHeader)
            For Each o As NXObject In Objects()
                Dim obj As NXObject = o
                s.Items.Add(New KeyValuePair(Of NXObject, List(Of String()))(obj, Lines(Sub(w)
                                                                                             obj.WriteCommon(w)
                                                                                             obj.WriteGeometry(w)
                                                                                         End Sub)))
            Next
            Return s
        End Function

        ''' <summary>Puts the part back as it was at the snapshot: later objects go, deleted ones come back, all states re-read.</summary>
        Friend Sub Restore(ByVal s As Snapshot)
            Dim keep As New HashSet(Of NXObject)(s.Items.Select(Function(kv) kv.Key))
            For Each o As NXObject In Objects()
                If Not keep.Contains(o) Then DeleteObject(o)
            Next
            SyncLock _Objects
                _Objects.Clear()
                For Each kv As KeyValuePair(Of NXObject, List(Of String())) In s.Items
                    _Objects.Add(kv.Key)
                    kv.Key.Reregister()
                    kv.Key.SetOwningPart(Me)
                Next
            End SyncLock
            Dim r As New PartTextReader
            ResetCommon()
            Layers.ClearStates()
            For Each h As String() In s.Header
                ReadHeader(h(0), h.Skip(1).ToArray(), r)
            Next
            For Each kv As KeyValuePair(Of NXObject, List(Of String())) In s.Items
                kv.Key.ResetCommon()
                PartText.ApplyLines(kv.Key, kv.Value, r)
            Next
        End Sub
    End Class

End Namespace
