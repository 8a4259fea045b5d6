' Stand-in for Siemens NX (NXOpen .NET API): the session's object registry. Not the real product.
'
' The object model contract (what the other stand-in files code against):
' - Every TaggedObject registers itself in its constructor and gets a unique Tag (NXOpen.Tag, 0 = Null).
'   NXOpen.Utilities.NXObjectManager.Get(tag) returns the live object (as NXObject; Nothing for an
'   unknown or deleted tag, or for a registered object that is no NXObject).
' - An object lives in a part once Part.AddObject(obj) has run (stand-in only): OwningPart is set and,
'   for DisplayableObject, layer/colour/font/width get the part's defaults. Part.Objects lists them.
' - Part.DeleteObject(obj) (stand-in only; also reached by ufSess.Obj.DeleteObject and the Update
'   delete lists) calls obj.OnDelete, removes it from the part, from every group and from the registry.
' - NXObject.UFType / UFSubtype (Protected Friend Overridable) answer UFObj.AskTypeAndSubtype, the
'   cycle calls and the selection masks (FitsMask).
' - The plain part text (PartText.vb): each object is a block "object <TypeName> <tag>" ... "end";
'   the common lines (handle, name, layer, colour, font, width, blank, attributes) are written and read
'   by NXObject; each class writes its own lines in WriteGeometry(w As PartTextWriter) and reads them
'   back in ReadGeometry(key, values, r As PartTextReader) (return True when the key was its own).
'   TypeName is the class's full name without "NXOpen."; the reader creates the object through
'   PartText.RegisterReader(typeName, factory) or else the class's parameterless constructor (any access).
'   The same lines make the undo marks' snapshots, so ReadGeometry must restore all that WriteGeometry wrote.
' - Dialog answers given in advance (tests and tries only, never the program): NXOpen.StandInDialogs.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [TaggedObject]
        Private Shared ReadOnly Registry As New Dictionary(Of Tag, TaggedObject)
        Private Shared NextTag As Integer = 1
        ' Set by the part reader and by undo so that a re-created object keeps its saved tag.
        <ThreadStatic> Friend Shared PendingTag As Tag
        Private _Tag As Tag
        ''' <summary>Stand-in only: for a collection or builder a part hands out, that part.</summary>
        Friend OwnerPart As Part

        Public Sub New()
            SyncLock Registry
                Dim t As Tag = PendingTag
                PendingTag = Tag.Null
                If t = Tag.Null OrElse Registry.ContainsKey(t) Then t = CType(NextTag, Tag)
                If CInt(t) >= NextTag Then NextTag = CInt(t) + 1
                _Tag = t
                Registry(t) = Me
            End SyncLock
        End Sub

        Public ReadOnly Property [Tag] As Global.NXOpen.Tag
            Get
                Return _Tag
            End Get
        End Property

        ''' <summary>Tags up to maxTag are left to objects that ask for them by PendingTag (the part reader).</summary>
        Friend Shared Sub ReserveTags(ByVal maxTag As Integer)
            SyncLock Registry
                If maxTag >= NextTag Then NextTag = maxTag + 1
            End SyncLock
        End Sub

        ''' <summary>The live object of a tag, Nothing when the tag is unknown or deleted.</summary>
        Friend Shared Function Find(ByVal t As Tag) As TaggedObject
            SyncLock Registry
                Dim o As TaggedObject = Nothing
                Registry.TryGetValue(t, o)
                Return o
            End SyncLock
        End Function

        Friend Sub Unregister()
            SyncLock Registry
                Dim o As TaggedObject = Nothing
                If Registry.TryGetValue(_Tag, o) AndAlso o Is Me Then Registry.Remove(_Tag)
            End SyncLock
        End Sub

        ''' <summary>Puts a deleted object back under its own tag (undo).</summary>
        Friend Sub Reregister()
            SyncLock Registry
                Registry(_Tag) = Me
            End SyncLock
        End Sub

        Public Function [GetItems]() As Global.NXOpen.TaggedObject()
            Return Nothing
        End Function
        Private _ScCollector As Global.NXOpen.ScCollector
        Public Property [ScCollector] As Global.NXOpen.ScCollector
            Get
                If _ScCollector Is Nothing Then _ScCollector = New Global.NXOpen.ScCollector()
                Return _ScCollector
            End Get
            Set(value As Global.NXOpen.ScCollector)
                _ScCollector = value
            End Set
        End Property
    End Class

End Namespace
