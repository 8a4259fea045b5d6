' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [NXObject]
        Inherits Global.NXOpen.TaggedObject
        Public Sub [DeleteUserAttribute](Optional ByVal a0 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Boolean = Nothing, Optional ByVal a3 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Public Sub [DeleteUserAttributes](Optional ByVal a0 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a1 As Global.NXOpen.Update.Option = Nothing)
        End Sub
        Public Function [GetUserAttribute](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a2 As Integer = Nothing) As Global.NXOpen.NXObject.UserAttribute
            Return Nothing
        End Function
        Public Function [HasUserAttribute](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.NXObject.AttributeType = Nothing, Optional ByVal a2 As Integer = Nothing) As Boolean
            Return Nothing
        End Function
        Public Property [JournalIdentifier] As String
        Public Property [Name] As String
        Public Sub [SetName](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [SetUserAttribute](Optional ByRef a0 As Global.NXOpen.NXObject.AttributeInformation = Nothing, Optional ByVal a1 As Global.NXOpen.Update.Option = Nothing)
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
            [Integer] = 1
            [String] = 2
        End Enum
        Partial Public Class [UserAttribute]
            Public Property [IntegerValue] As Integer
            Public Property [StringValue] As String
        End Class
    End Class

End Namespace
