' Stand-in for Siemens NX (NXOpen.UF): object calls answered from the part's objects. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFObj]

        ''' <summary>The live object of a tag; throws, as the UF calls fail, for a null, unknown or deleted tag.</summary>
        Friend Shared Function Live(ByVal t As Global.NXOpen.Tag) As Global.NXOpen.NXObject
            Dim o As Global.NXOpen.NXObject = Global.NXOpen.Utilities.NXObjectManager.Get(t)
            If o Is Nothing Then Throw New Global.NXOpen.NXException("对象不存在: " & CInt(t))
            Return o
        End Function

        Private Shared Function Shown(ByVal t As Global.NXOpen.Tag) As Global.NXOpen.DisplayableObject
            Dim d As Global.NXOpen.DisplayableObject = TryCast(Live(t), Global.NXOpen.DisplayableObject)
            If d Is Nothing Then Throw New Global.NXOpen.NXException("对象不可显示: " & CInt(t))
            Return d
        End Function

        Private Shared Function PartOf(ByVal t As Global.NXOpen.Tag) As Global.NXOpen.Part
            If t = Global.NXOpen.Tag.Null Then Return Global.NXOpen.Session.GetSession().Parts.Work
            Dim p As Global.NXOpen.Part = TryCast(Global.NXOpen.Utilities.NXObjectManager.Get(t), Global.NXOpen.Part)
            If p Is Nothing Then Throw New Global.NXOpen.NXException("部件不存在: " & CInt(t))
            Return p
        End Function

        ''' <summary>UF_OBJ_ALIVE (3) for a live object, UF_OBJ_DELETED (0) otherwise.</summary>
        Public Function [AskStatus](ByVal objectTag As Global.NXOpen.Tag) As Integer
            ' This stub answers only alive or deleted, whereas NX's own status call can also
            ' report an object as temporary or condemned.
            If Global.NXOpen.Utilities.NXObjectManager.Get(objectTag) Is Nothing Then Return UFConstants.UF_OBJ_DELETED
            Return UFConstants.UF_OBJ_ALIVE
        End Function

        Public Sub [AskTypeAndSubtype](ByVal objectTag As Global.NXOpen.Tag, ByRef type As Integer, ByRef subtype As Integer)
            Dim o As Global.NXOpen.NXObject = Live(objectTag)
            type = o.UFType
            subtype = o.UFSubtype
        End Sub

        Public Sub [AskName](ByVal objectTag As Global.NXOpen.Tag, ByRef name As String)
            Dim o As Global.NXOpen.NXObject = Live(objectTag)
            If o.Name = "" Then Throw New Global.NXOpen.NXException("对象没有名称: " & CInt(objectTag))
            name = o.Name
        End Sub

        Public Sub [SetName](ByVal objectTag As Global.NXOpen.Tag, ByVal name As String)
            Live(objectTag).SetName(name)
        End Sub

        Public Sub [DeleteName](ByVal objectTag As Global.NXOpen.Tag)
            Live(objectTag).SetName("")
        End Sub

        Public Sub [DeleteObject](ByVal objectTag As Global.NXOpen.Tag)
            Global.NXOpen.Update.Delete(Live(objectTag))
        End Sub

        ' Cycling: the next object after the given tag (Tag.Null starts), Tag.Null at the end.
        Private Shared Function NextOf(ByVal objects As IEnumerable(Of Global.NXOpen.NXObject), ByVal previous As Global.NXOpen.Tag) As Global.NXOpen.Tag
            Dim found As Boolean = previous = Global.NXOpen.Tag.Null
            For Each o As Global.NXOpen.NXObject In objects
                If found Then Return o.Tag
                If o.Tag = previous Then found = True
            Next
            Return Global.NXOpen.Tag.Null
        End Function

        ''' <summary>Next object of the work part with that name (names compare without case).</summary>
        Public Sub [CycleByName](ByVal name As String, ByRef objectTag As Global.NXOpen.Tag)
            Dim p As Global.NXOpen.Part = PartOf(Global.NXOpen.Tag.Null)
            If p Is Nothing Then objectTag = Global.NXOpen.Tag.Null : Return
            objectTag = NextOf(p.Objects().Where(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase)), objectTag)
        End Sub

        Public Sub [CycleByNameAndType](ByVal part As Global.NXOpen.Tag, ByVal name As String, ByVal type As Integer, ByVal includeOccurrences As Boolean, ByRef objectTag As Global.NXOpen.Tag)
            Dim p As Global.NXOpen.Part = PartOf(part)
            objectTag = NextOf(p.Objects().Where(Function(o) o.UFType = type AndAlso String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase)), objectTag)
        End Sub

        Public Sub [CycleObjsInPart](ByVal part As Global.NXOpen.Tag, ByVal type As Integer, ByRef objectTag As Global.NXOpen.Tag)
            Dim p As Global.NXOpen.Part = PartOf(part)
            objectTag = NextOf(p.Objects().Where(Function(o) o.UFType = type), objectTag)
        End Sub

        Public Sub [AskDisplayProperties](ByVal objectTag As Global.NXOpen.Tag, ByRef props As DispProps)
            Dim d As Global.NXOpen.DisplayableObject = Shown(objectTag)
            props.color = d.Color
            props.font = CInt(d.LineFont)
            props.layer = d.Layer
            props.line_width = CInt(d.LineWidth)
            props.blank_status = If(d.IsBlanked, UFConstants.UF_OBJ_BLANKED, UFConstants.UF_OBJ_NOT_BLANKED)
            props.highlight_status = d.IsHighlighted
        End Sub

        Public Sub [SetBlankStatus](ByVal objectTag As Global.NXOpen.Tag, ByVal status As Integer)
            If status = UFConstants.UF_OBJ_BLANKED Then Shown(objectTag).Blank() Else Shown(objectTag).Unblank()
        End Sub

        Public Sub [SetColor](ByVal objectTag As Global.NXOpen.Tag, ByVal color As Integer)
            If color < 1 OrElse color > UFDisp.PaletteSize Then Throw New Global.NXOpen.NXException("颜色号无效: " & color)
            Shown(objectTag).Color = color
        End Sub

        Public Sub [SetFont](ByVal objectTag As Global.NXOpen.Tag, ByVal font As Integer)
            If font < 1 OrElse font > 7 Then Throw New Global.NXOpen.NXException("线型无效: " & font)
            Shown(objectTag).LineFont = CType(font, Global.NXOpen.DisplayableObject.ObjectFont)
        End Sub

        Public Sub [SetLayer](ByVal objectTag As Global.NXOpen.Tag, ByVal layer As Integer)
            If layer < 1 OrElse layer > 256 Then Throw New Global.NXOpen.NXException("图层号无效: " & layer)
            Shown(objectTag).Layer = layer
        End Sub

        Public Sub [SetLineWidth](ByVal objectTag As Global.NXOpen.Tag, ByVal width As Integer)
            Shown(objectTag).LineWidth = CType(width, Global.NXOpen.DisplayableObject.ObjectWidth)
        End Sub

        Partial Public Structure [DispProps]
            Public [layer] As Integer
            Public [color] As Integer
            Public [blank_status] As Integer
            Public [line_width] As Integer
            Public [font] As Integer
            Public [highlight_status] As Boolean
        End Structure
    End Class

End Namespace
