' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PointCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreatePoint](ByRef a0 As Object, Optional ByVal a1 As Object = Nothing, Optional ByVal a2 As Object = Nothing, Optional ByRef a3 As Global.NXOpen.Point = Nothing, Optional ByVal a4 As Global.NXOpen.SmartObject.UpdateOption = Nothing) As Global.NXOpen.Point
            Return Nothing
        End Function
        Public Sub [DeletePoint](Optional ByRef a0 As Global.NXOpen.Point = Nothing)
        End Sub
    End Class

End Namespace
