' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFCurve]
        Public Sub [AskArcData](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFCurve.Arc = Nothing)
        End Sub
        Public Sub [AskArcLength](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Double = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByVal a3 As Global.NXOpen.UF.ModlUnits = Nothing, Optional ByRef a4 As Double = Nothing)
        End Sub
        Public Sub [AskFeatureCurves](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskLineData](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFCurve.Line = Nothing)
        End Sub
        Public Sub [AskPointData](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [AskSplineData](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFCurve.Spline = Nothing)
        End Sub
        Public Sub [AskSplineThruPts](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFCurve.PtSlopeCrvatr() = Nothing, Optional ByRef a5 As Double() = Nothing)
        End Sub
        Public Sub [AutoJoinCurves](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Global.NXOpen.Tag() = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
        Public Sub [CreateArc](Optional ByRef a0 As Global.NXOpen.UF.UFCurve.Arc = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateArcThru3pts](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateLine](Optional ByRef a0 As Global.NXOpen.UF.UFCurve.Line = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreatePoint](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateProjCurves](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Global.NXOpen.Tag() = Nothing, Optional ByVal a4 As Integer = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFCurve.Proj = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateProjCurves1](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Global.NXOpen.Tag() = Nothing, Optional ByVal a4 As Integer = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFCurve.Proj1 = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateSimplifiedCurve](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByRef a4 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [CreateSpline](Optional ByRef a0 As Global.NXOpen.UF.UFCurve.Spline = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFCurve.State() = Nothing)
        End Sub
        Public Sub [CreateSplineThruPts](Optional ByVal a0 As Integer = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFCurve.PtSlopeCrvatr() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByVal a5 As Integer = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [EditArcData](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFCurve.Arc = Nothing)
        End Sub
        Public Sub [EditLength](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByVal a4 As Integer = Nothing)
        End Sub
        Public Sub [EditLineData](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFCurve.Line = Nothing)
        End Sub
        Public Sub [EditPointData](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [EditSplineThruPts](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFCurve.PtSlopeCrvatr() = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByVal a6 As Integer = Nothing)
        End Sub
        Public Sub [Intersect](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFCurve.IntersectInfo = Nothing)
        End Sub
        Public Sub [SmoothSplineData](Optional ByRef a0 As Global.NXOpen.UF.UFCurve.Spline = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByRef a4 As Integer = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFCurve.State() = Nothing)
        End Sub
        Partial Public Structure [Arc]
            Public [arc_center] As Double()
            Public [end_angle] As Double
            Public [matrix_tag] As Global.NXOpen.Tag
            Public [radius] As Double
            Public [start_angle] As Double
        End Structure
        Partial Public Structure [IntersectInfo]
            Public [curve_point] As Double()
        End Structure
        Public Enum [JoinTypes]
            [JoinTypeNone] = 0
        End Enum
        Partial Public Structure [Line]
            Public [end_point] As Double()
            Public [start_point] As Double()
        End Structure
        Partial Public Structure [Proj]
            Public [multiplicity] As Integer
            Public [proj_type] As Integer
            Public [proj_vec] As Double()
            Public [ref_pnt] As Double()
            Public [x_vector] As Double()
        End Structure
        Partial Public Structure [Proj1]
            Public [curve_fit_data] As Global.NXOpen.UF.curve_fit_data
            Public [join_type] As Global.NXOpen.UF.UFCurve.JoinTypes
            Public [proj_data] As Global.NXOpen.UF.proj_data
            Public [proj_vector] As Global.NXOpen.Tag
            Public [x_vector_tag] As Global.NXOpen.Tag
        End Structure
        Partial Public Structure [PtSlopeCrvatr]
            Public [crvatr] As Double()
            Public [crvatr_type] As Integer
            Public [point] As Double()
            Public [slope] As Double()
            Public [slope_type] As Integer
        End Structure
        Partial Public Structure [Spline]
            Public [is_rational] As Integer
            Public [num_poles] As Integer
            Public [poles] As Double(,)
        End Structure
        Partial Public Structure [State]
            Public Dummy As Integer
        End Structure
    End Class

End Namespace
