' Stand-in for Siemens NX (NXOpen .NET API): named objects with user attributes. Not the real product.
' The per-object attribute store is the application's database (text parameters live on curves and groups).

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [NXObject]
        Inherits Global.NXOpen.TaggedObject

        Private _Name As String = ""
        Private _OwningPart As BasePart
        ' Titles in the order they were first set; NX titles are not case sensitive.
        Private ReadOnly Attributes As New Dictionary(Of String, UserAttribute)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly AttributeOrder As New List(Of String)
        ''' <summary>Stand-in only: the persistent handle (UFTag), kept in the part file.</summary>
        Friend Handle As String

        Public Sub New()
            Handle = CInt(Me.Tag).ToString()
        End Sub

        Public ReadOnly Property [Name] As String
            Get
                Return _Name
            End Get
        End Property

        Public Sub [SetName](ByVal name As String)
            _Name = If(name, "")
        End Sub

        Public ReadOnly Property [OwningPart] As BasePart
            Get
                Return _OwningPart
            End Get
        End Property

        Friend Sub SetOwningPart(ByVal p As BasePart)
            _OwningPart = p
        End Sub

        Public ReadOnly Property [JournalIdentifier] As String
            Get
                If _Name <> "" Then Return _Name
                Return "HANDLE R-" & Handle
            End Get
        End Property

        ''' <summary>Stand-in only: True once the object was deleted from its part.</summary>
        Public ReadOnly Property IsDeleted As Boolean
            Get
                Return Find(Tag) IsNot Me
            End Get
        End Property

        ' ---- the UF type of the object (UFObj.AskTypeAndSubtype, cycles, selection masks) ----
        Protected Friend Overridable ReadOnly Property UFType As Integer
            Get
                Return 0
            End Get
        End Property
        Protected Friend Overridable ReadOnly Property UFSubtype As Integer
            Get
                Return 0
            End Get
        End Property
        ''' <summary>Whether a selection mask takes this object; subtype 0 or UF_all_subtype takes every subtype (see Selection.SelectType).
        ''' A circle mask takes arcs and circles whatever subtype it names (the code asks for them with subtype 2).</summary>
        Protected Friend Overridable Function FitsMask(ByVal m As Selection.MaskTriple) As Boolean
            If m.Type = Selection.SelectType.Curve Then
                Dim curve As Boolean = UFType = 3 OrElse UFType = 5 OrElse UFType = 6 OrElse UFType = 9
                Return curve AndAlso (m.Subtype = 0 OrElse m.Subtype = Selection.SelectSubtype.CurveSegment OrElse m.Subtype = UFType)
            End If
            If m.Type <> UFType Then Return False
            If UFType = Global.NXOpen.UF.UFConstants.UF_circle_type Then Return True
            Return m.Subtype = 0 OrElse m.Subtype = Global.NXOpen.UF.UFConstants.UF_all_subtype OrElse m.Subtype = UFSubtype
        End Function

        ''' <summary>Called by Part.DeleteObject before the object leaves the part and the registry.</summary>
        Protected Friend Overridable Sub OnDelete()
        End Sub

        ' ---- the plain part text ----
        ''' <summary>Writes the class's own lines (geometry, members, formula ...).</summary>
        Protected Friend Overridable Sub WriteGeometry(ByVal w As PartTextWriter)
        End Sub
        ''' <summary>Reads one of the class's own lines; returns False for a key that is not its own.</summary>
        Protected Friend Overridable Function ReadGeometry(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Return False
        End Function

        Protected Friend Overridable Sub WriteCommon(ByVal w As PartTextWriter)
            w.WriteLine("handle", Handle)
            If _Name <> "" Then w.WriteLine("name", _Name)
            For Each title As String In AttributeOrder
                Dim a As UserAttribute = Attributes(title)
                If a.Type = AttributeType.Integer Then
                    w.WriteLine("attr", "I", title, a.IntegerValue)
                Else
                    w.WriteLine("attr", "S", title, a.StringValue)
                End If
            Next
        End Sub

        Protected Friend Overridable Function ReadCommon(ByVal key As String, ByVal values As String(), ByVal r As PartTextReader) As Boolean
            Select Case key
                Case "handle" : Handle = PartText.Text(values(0))
                Case "name" : _Name = PartText.Text(values(0))
                Case "attr"
                    Dim info As New AttributeInformation
                    info.Title = PartText.Text(values(1))
                    If values(0) = "I" Then
                        info.Type = AttributeType.Integer
                        info.IntegerValue = CInt(values(2))
                    Else
                        info.Type = AttributeType.String
                        info.StringValue = PartText.Text(values(2))
                    End If
                    SetUserAttribute(info, Update.Option.Now)
                Case Else
                    Return False
            End Select
            Return True
        End Function

        ''' <summary>Clears what the common lines set, before an undo re-reads them.</summary>
        Protected Friend Overridable Sub ResetCommon()
            _Name = ""
            Attributes.Clear()
            AttributeOrder.Clear()
        End Sub

        ' ---- user attributes ----
        Public Sub [SetUserAttribute](ByRef info As AttributeInformation, ByVal updateOption As Update.Option)
            If String.IsNullOrEmpty(info.Title) Then Throw New NXException("属性标题为空")
            Dim a As New UserAttribute With {.Title = info.Title}
            If info.Type = AttributeType.Integer Then
                a.Type = AttributeType.Integer
                a.IntegerValue = info.IntegerValue
                a.StringValue = info.IntegerValue.ToString()
            Else
                a.Type = AttributeType.String
                a.StringValue = If(info.StringValue, "")
            End If
            SyncLock Attributes
                If Not Attributes.ContainsKey(info.Title) Then AttributeOrder.Add(info.Title)
                Attributes(info.Title) = a
            End SyncLock
        End Sub

        Private Function FindAttribute(ByVal title As String, ByVal type As AttributeType) As UserAttribute
            Dim a As UserAttribute = Nothing
            If title Is Nothing Then Return Nothing
            SyncLock Attributes
                If Not Attributes.TryGetValue(title, a) Then Return Nothing
            End SyncLock
            If type <> AttributeType.Any AndAlso a.Type <> type Then Return Nothing
            Return a
        End Function

        Public Function [HasUserAttribute](ByVal title As String, ByVal type As AttributeType, ByVal index As Integer) As Boolean
            Return FindAttribute(title, type) IsNot Nothing
        End Function

        ''' <summary>Throws, as NX does, when the object has no attribute of that title and type.</summary>
        Public Function [GetUserAttribute](ByVal title As String, ByVal type As AttributeType, ByVal index As Integer) As UserAttribute
            Dim a As UserAttribute = FindAttribute(title, type)
            If a Is Nothing Then Throw New NXException("属性不存在: " & title)
            Return New UserAttribute With {.Title = a.Title, .Type = a.Type, .StringValue = a.StringValue, .IntegerValue = a.IntegerValue}
        End Function

        ''' <summary>Stand-in only: the object's attributes in the order they were first set.</summary>
        Public Function GetUserAttributes() As UserAttribute()
            SyncLock Attributes
                Return AttributeOrder.Select(Function(t) Attributes(t)).ToArray()
            End SyncLock
        End Function

        Public Sub [DeleteUserAttribute](ByVal type As AttributeType, ByVal title As String, ByVal deleteEntireArray As Boolean, ByVal updateOption As Update.Option)
            If FindAttribute(title, type) Is Nothing Then Return
            SyncLock Attributes
                Attributes.Remove(title)
                AttributeOrder.RemoveAll(Function(t) String.Equals(t, title, StringComparison.OrdinalIgnoreCase))
            End SyncLock
        End Sub

        Public Sub [DeleteUserAttributes](ByVal type As AttributeType, ByVal updateOption As Update.Option)
            For Each a As UserAttribute In GetUserAttributes()
                DeleteUserAttribute(type, a.Title, True, updateOption)
            Next
        End Sub

        Partial Public Structure [AttributeInformation]
            Public [Array] As Boolean
            Public [IntegerValue] As Integer
            Public [StringValue] As String
            Public [Title] As String
            Public [Type] As Global.NXOpen.NXObject.AttributeType
        End Structure
        Public Enum [AttributeType]
            [Any] = 0
            [Integer] = 3
            [String] = 5
        End Enum
        Partial Public Class [UserAttribute]
            Public Property [Title] As String
            Public Property [Type] As AttributeType
            Public Property [IntegerValue] As Integer
            Public Property [StringValue] As String
        End Class
    End Class

End Namespace
