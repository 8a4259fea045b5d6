' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Preferences

    Partial Public Class [PartModeling]
        Inherits Global.NXOpen.TaggedObject
        Public Property [OptimizeCurve] As Boolean
        Public Property [OptimizeCurveAngleToleranceFactor] As Double
        Public Property [OptimizeCurveDistanceToleranceFactor] As Double
    End Class

    Partial Public Class [PartObject]
        Inherits Global.NXOpen.TaggedObject
        Public Function [GetColor](Optional ByVal a0 As Global.NXOpen.Preferences.PartObject.ObjectType = Nothing) As Integer
            Return Nothing
        End Function
        Public Function [GetLineFont](Optional ByVal a0 As Global.NXOpen.Preferences.PartObject.ObjectType = Nothing) As Integer
            Return Nothing
        End Function
        Public Enum [ObjectType]
            [General] = 0
            [Line] = 1
        End Enum
    End Class

End Namespace
