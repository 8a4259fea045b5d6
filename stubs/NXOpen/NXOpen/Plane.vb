' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Plane]
        Inherits Global.NXOpen.SmartObject
        Public Sub [DestroyPlane]()
        End Sub
        Public Sub [Evaluate]()
        End Sub
        Public Property [Matrix] As Object
        Public Sub [RemoveOffsetData]()
        End Sub
        Public Sub [SetAlternate](Optional ByVal a0 As Global.NXOpen.PlaneTypes.AlternateType = Nothing)
        End Sub
        Public Sub [SetGeometry](Optional ByRef a0 As Global.NXOpen.NXObject() = Nothing)
        End Sub
        Public Sub [SetMethod](Optional ByVal a0 As Global.NXOpen.PlaneTypes.MethodType = Nothing)
        End Sub
        Public Sub [SetUpdateOption](Optional ByVal a0 As Global.NXOpen.SmartObject.UpdateOption = Nothing)
        End Sub
        Public Property [Value] As Global.NXOpen.DatumPlane
    End Class

End Namespace
