' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Layer

    Partial Public Class [LayerManager]
        Inherits Global.NXOpen.TaggedObject
        Public Function [GetAllObjectsOnLayer](Optional ByRef a0 As Integer = Nothing) As Global.NXOpen.NXObject()
            Return Nothing
        End Function
        Public Property [WorkLayer] As Integer
    End Class

End Namespace
