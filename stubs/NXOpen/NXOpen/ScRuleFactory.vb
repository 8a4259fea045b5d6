' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ScRuleFactory]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateRuleBaseCurveDumb](ByRef a0 As Object) As Global.NXOpen.CurveDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleBodyDumb](Optional ByRef a0 As Global.NXOpen.Body() = Nothing, Optional ByVal a1 As Boolean = Nothing) As Global.NXOpen.BodyDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleCurveDumb](Optional ByRef a0 As Global.NXOpen.Curve() = Nothing) As Global.NXOpen.CurveDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleCurveDumbFromPoints](Optional ByRef a0 As Global.NXOpen.Point() = Nothing) As Global.NXOpen.CurveDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleFaceDumb](Optional ByRef a0 As Global.NXOpen.Face() = Nothing) As Global.NXOpen.FaceDumbRule
            Return Nothing
        End Function
        Public Function [CreateRuleFaceTangent](Optional ByRef a0 As Global.NXOpen.Face = Nothing, Optional ByRef a1 As Global.NXOpen.Face() = Nothing, Optional ByRef a2 As Double = Nothing) As Global.NXOpen.FaceTangentRule
            Return Nothing
        End Function
    End Class

End Namespace
