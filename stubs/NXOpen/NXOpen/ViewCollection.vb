' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ViewCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [FindObject](Optional ByRef a0 As String = Nothing) As Global.NXOpen.View
            Return Nothing
        End Function
        Public Property [GetCustomViews] As String()
        Public Function [SaveAs](Optional ByVal a0 As Object = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Boolean = Nothing, Optional ByVal a3 As Boolean = Nothing) As Global.NXOpen.View
            Return Nothing
        End Function
        Public Property [WorkView] As Object
    End Class

End Namespace
