' Stand-in for Siemens NX (NXOpen .NET API): the session's parts. Not the real product.
' No part is open until the host opens or creates one (OpenPartFile / NewPart, stand-in only).

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PartCollection]
        Inherits Global.NXOpen.TaggedObject

        Private ReadOnly _Parts As New List(Of Part)

        Public Property [Work] As Global.NXOpen.Part
        Public Property [Display] As Global.NXOpen.Part

        Public ReadOnly Property [BaseWork] As Global.NXOpen.BasePart
            Get
                Return Work
            End Get
        End Property
        Public ReadOnly Property [BaseDisplay] As Global.NXOpen.BasePart
            Get
                Return Display
            End Get
        End Property

        ''' <summary>Stand-in only: the open parts.</summary>
        Public Function ToArray() As Part()
            SyncLock _Parts
                Return _Parts.ToArray()
            End SyncLock
        End Function

        ''' <summary>Stand-in only: adds an open part and makes it the work and display part.</summary>
        Public Sub Add(ByVal p As Part)
            SyncLock _Parts
                If Not _Parts.Contains(p) Then _Parts.Add(p)
            End SyncLock
            Work = p
            Display = p
        End Sub

        ''' <summary>Stand-in only: a new empty part named fullPath, made work and display part.</summary>
        Public Function NewPart(ByVal fullPath As String) As Part
            Dim p As New Part With {.FullPath = fullPath}
            Add(p)
            Return p
        End Function

        ''' <summary>Stand-in only: opens a part file in the stand-in's plain text format.</summary>
        Public Function OpenPartFile(ByVal path As String) As Part
            Dim p As Part = PartText.ReadFile(path)
            Add(p)
            Return p
        End Function
    End Class

End Namespace
