' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Public Enum [FeatureSigns]
        [Nullsign] = 0
    End Enum

    Public Enum [ModlUnits]
        [ModlMmeter] = 0
        [ModlUnitsPart] = 1
    End Enum

    Partial Public Class [UFAttr]
        Public Sub [SetStringUserAttribute](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As String = Nothing, Optional ByVal a4 As Boolean = Nothing)
        End Sub
    End Class

    Partial Public Class [UFCam]
        Public Sub [InitSession]()
        End Sub
        Public Sub [OptAddType](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [OptAskSubtypes](Optional ByRef a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFCam.OptStypeCls = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As String() = Nothing)
        End Sub
        Public Sub [OptAskTypes](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As String() = Nothing)
        End Sub
        Public Enum [OptStypeCls]
            [OptStypeClsProgram] = 0
            [PersistentGroup] = 1
        End Enum
    End Class

    Partial Public Class [UFConstants]
        Public Const [UF_DISP_HIGHLIGHT] As Integer = 1
        Public Const [UF_DISP_UNHIGHLIGHT] As Integer = 0
        Public Const [UF_DISP_USE_ACTIVE_PLANE] As Integer = 1
        Public Const [UF_NULLSIGN] As Integer = 0
        Public Const [UF_OBJ_ALIVE] As Integer = 3
        Public Const [UF_OBJ_BLANKED] As Integer = 1
        Public Const [UF_OBJ_FONT_CENTERLINE] As Integer = 4
        Public Const [UF_OBJ_FONT_DASHED] As Integer = 2
        Public Const [UF_OBJ_FONT_LONG_DASHED] As Integer = 6
        Public Const [UF_OBJ_FONT_PHANTOM] As Integer = 3
        Public Const [UF_OBJ_FONT_SOLID] As Integer = 1
        Public Const [UF_UI_FROM_CUSTOM] As Integer = 0
        Public Const [UF_all_subtype] As Integer = -1
        Public Const [UF_circle_type] As Integer = 5
        Public Const [UF_conic_type] As Integer = 6
        Public Const [UF_group_type] As Integer = 15
        Public Const [UF_line_type] As Integer = 3
        Public Const [UF_point_type] As Integer = 2
        Public Const [UF_solid_body_subtype] As Integer = 0
        Public Const [UF_solid_type] As Integer = 70
        Public Const [UF_spline_type] As Integer = 9
    End Class

    Partial Public Class [UFCsys]
        Public Sub [AskCsysInfo](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [AskMatrixOfObject](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMatrixValues](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [AskWcs](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateMatrix](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateTempCsys](Optional ByRef a0 As Double() = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [MapPoint](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [SetWcs](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [SetWcsDisplay](Optional ByVal a0 As Integer = Nothing)
        End Sub
    End Class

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

    Partial Public Class [UFDisp]
        Public Sub [AskClosestColor](ByVal a0 As Integer, Optional ByRef a1 As Double() = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Integer = Nothing)
        End Sub
        Public Sub [AskColor](Optional ByRef a0 As Integer = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As String = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [Conehead](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Integer = Nothing)
        End Sub
        Public Sub [DisplayTemporaryArc](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByVal a4 As Double = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double = Nothing, Optional ByRef a7 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [DisplayTemporaryLine](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [DisplayTemporaryPoint](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFObj.DispProps = Nothing, Optional ByVal a4 As Global.NXOpen.UF.UFDisp.PolyMarker = Nothing)
        End Sub
        Public Sub [DisplayTemporaryText](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UFDisp.ViewType = Nothing, Optional ByVal a2 As String = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByVal a4 As Global.NXOpen.UF.UFDisp.TextRef = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFObj.DispProps = Nothing, Optional ByVal a6 As Double = Nothing, Optional ByVal a7 As Integer = Nothing)
        End Sub
        Public Sub [LabeledConehead](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByVal a4 As String = Nothing)
        End Sub
        Public Sub [Refresh]()
        End Sub
        Public Sub [SetHighlight](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Enum [PolyMarker]
            [Asterisk] = 0
            [Plus] = 1
            [YinYang] = 2
        End Enum
        Public Enum [TextRef]
            [Bottomleft] = 0
            [Middlecenter] = 1
            [Topright] = 2
        End Enum
        Public Enum [ViewType]
            [UseActivePlus] = 0
            [UseViewTag] = 1
            [UseWorkView] = 2
            [ViewOfLastCycle] = 3
        End Enum
    End Class

    Partial Public Class [UFDrf]
        Public Sub [CreateLabel](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As String() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFDrf.LeaderAttachType = Nothing, Optional ByRef a4 As Global.NXOpen.UF.UFDrf.Object = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Enum [LeaderAttachType]
            [None] = 0
        End Enum
        Partial Public Structure [Object]
            Public Dummy As Integer
        End Structure
    End Class

    Partial Public Class [UFGroup]
        Public Sub [AddMemberToGroup](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskGroupData](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByRef a2 As Integer = Nothing)
        End Sub
        Public Sub [AskGroupOfTag](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateGroup](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [UngroupAll](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
    End Class

    Partial Public Class [UFLayer]
        Public Sub [AskStatus](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Integer = Nothing)
        End Sub
        Public Sub [AskWorkLayer](Optional ByRef a0 As Integer = Nothing)
        End Sub
        Public Sub [SetStatus](Optional ByRef a0 As Integer = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [UFModl]
        Public Sub [AskAngleTolerance](Optional ByRef a0 As Double = Nothing)
        End Sub
        Public Sub [AskBodyEdges](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskBodyFaces](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskBodyType](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing)
        End Sub
        Public Sub [AskCurrentFeature](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskCurveParm](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [AskCurvePoints](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByVal a3 As Double = Nothing, Optional ByRef a4 As Integer = Nothing, Optional ByRef a5 As Double() = Nothing)
        End Sub
        Public Sub [AskCurveProps](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Double = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double = Nothing, Optional ByRef a7 As Double = Nothing)
        End Sub
        Public Sub [AskDistanceTolerance](Optional ByRef a0 As Double = Nothing)
        End Sub
        Public Sub [AskEdgeFaces](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskEdgeVerts](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Integer = Nothing)
        End Sub
        Public Sub [AskExp](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As String = Nothing)
        End Sub
        Public Sub [AskExpTagString](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As String = Nothing)
        End Sub
        Public Sub [AskExpsOfPart](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskFaceBody](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskFaceEdges](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskFaceParm](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [AskFaceProps](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double() = Nothing, Optional ByRef a7 As Double() = Nothing, Optional ByRef a8 As Double() = Nothing)
        End Sub
        Public Sub [AskFaceUvMinmax](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [AskFeatBody](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMinimumDist](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByVal a4 As Integer = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double = Nothing, Optional ByRef a7 As Double() = Nothing, Optional ByRef a8 As Double() = Nothing)
        End Sub
        Public Sub [AskOutOfDateFeatures](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskPlane](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [AskPointAlongCurve2](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByRef a4 As Double = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double = Nothing)
        End Sub
        Public Sub [CreateBlend](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByVal a4 As Integer = Nothing, Optional ByRef a5 As Double = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateCurveFromEdge](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateCylinder](Optional ByVal a0 As Global.NXOpen.UF.FeatureSigns = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As String = Nothing, Optional ByRef a4 As String = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateExp](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [CreateIsocurve](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByRef a3 As Double = Nothing, Optional ByRef a4 As Global.NXOpen.Tag() = Nothing, Optional ByRef a5 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteBodyParms](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [DeleteExp](Optional ByRef a0 As String = Nothing)
        End Sub
        Public Sub [DeleteObjectParms](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [EditExp](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [EvalExp](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As Double = Nothing)
        End Sub
        Public Sub [SetAngleTolerance](Optional ByRef a0 As Double = Nothing)
        End Sub
        Public Sub [SetDistanceTolerance](Optional ByRef a0 As Double = Nothing)
        End Sub
        Public Sub [TransformEntities](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [Update]()
        End Sub
    End Class

    Partial Public Class [UFMtx3]
        Public Sub [Initialize](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [InitializeZ](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [XVec](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [YVec](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
    End Class

    Partial Public Class [UFMtx4]
        Public Sub [CsysToCsys](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Double() = Nothing)
        End Sub
        Public Sub [Rotation](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double() = Nothing)
        End Sub
        Public Sub [Scaling](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
        Public Sub [Vec3MultiplyT](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double() = Nothing)
        End Sub
    End Class

    Partial Public Class [UFNcgroup]
        Public Sub [AcceptMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMemberInList](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskMemberList](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskRootOfObject](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CanAcceptMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Boolean = Nothing, Optional ByRef a3 As String = Nothing)
        End Sub
        Public Sub [InsertMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing, Optional ByRef a3 As Global.NXOpen.UF.UFNcgroup.Position = Nothing)
        End Sub
        Public Sub [IsAMember](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Boolean = Nothing, Optional ByRef a3 As Integer = Nothing)
        End Sub
        Public Sub [IsGroup](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Boolean = Nothing)
        End Sub
        Public Enum [Position]
            [After] = 0
            [Before] = 1
        End Enum
    End Class

    Partial Public Class [UFObj]
        Public Sub [AskDisplayProperties](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFObj.DispProps = Nothing)
        End Sub
        Public Sub [AskName](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As String = Nothing)
        End Sub
        Public Function [AskStatus](Optional ByVal a0 As Global.NXOpen.Tag = Nothing) As Integer
            Return Nothing
        End Function
        Public Sub [AskTypeAndSubtype](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing, Optional ByRef a2 As Integer = Nothing)
        End Sub
        Public Sub [CycleByName](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CycleByNameAndType](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As String = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByVal a3 As Boolean = Nothing, Optional ByRef a4 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CycleObjsInPart](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteName](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteObject](Optional ByVal a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [SetBlankStatus](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetColor](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetFont](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetLayer](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Integer = Nothing)
        End Sub
        Public Sub [SetLineWidth](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing)
        End Sub
        Public Sub [SetName](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As String = Nothing)
        End Sub
        Partial Public Structure [DispProps]
            Public [color] As Integer
            Public [font] As Integer
            Public [highlight_status] As Integer
            Public [layer] As Integer
        End Structure
    End Class

    Partial Public Class [UFParam]
        Public Sub [AskDoubleValue](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Double = Nothing)
        End Sub
        Public Sub [SetDoubleValue](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByRef a2 As Double = Nothing)
        End Sub
        Public Sub [SetIntValue](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [UFPart]
        Public Function [AskDisplayPart]() As Global.NXOpen.Tag
            Return Nothing
        End Function
        Public Function [AskNumParts]() As Integer
            Return Nothing
        End Function
        Public Sub [Cleanup](Optional ByVal a0 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [UFPoint]
        Public Sub [AskPointOutput](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateAtIntersectionOfTwoCurves](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing, Optional ByRef a3 As Global.NXOpen.Tag = Nothing, Optional ByRef a4 As Global.NXOpen.Tag = Nothing)
        End Sub
    End Class

    Partial Public Class [UFSession]
        Private _Attr As Global.NXOpen.UF.UFAttr
        Public Property [Attr] As Global.NXOpen.UF.UFAttr
            Get
                If _Attr Is Nothing Then _Attr = New Global.NXOpen.UF.UFAttr()
                Return _Attr
            End Get
            Set(value As Global.NXOpen.UF.UFAttr)
                _Attr = value
            End Set
        End Property
        Private _Cam As Global.NXOpen.UF.UFCam
        Public Property [Cam] As Global.NXOpen.UF.UFCam
            Get
                If _Cam Is Nothing Then _Cam = New Global.NXOpen.UF.UFCam()
                Return _Cam
            End Get
            Set(value As Global.NXOpen.UF.UFCam)
                _Cam = value
            End Set
        End Property
        Private _Csys As Global.NXOpen.UF.UFCsys
        Public Property [Csys] As Global.NXOpen.UF.UFCsys
            Get
                If _Csys Is Nothing Then _Csys = New Global.NXOpen.UF.UFCsys()
                Return _Csys
            End Get
            Set(value As Global.NXOpen.UF.UFCsys)
                _Csys = value
            End Set
        End Property
        Private _Curve As Global.NXOpen.UF.UFCurve
        Public Property [Curve] As Global.NXOpen.UF.UFCurve
            Get
                If _Curve Is Nothing Then _Curve = New Global.NXOpen.UF.UFCurve()
                Return _Curve
            End Get
            Set(value As Global.NXOpen.UF.UFCurve)
                _Curve = value
            End Set
        End Property
        Private _Disp As Global.NXOpen.UF.UFDisp
        Public Property [Disp] As Global.NXOpen.UF.UFDisp
            Get
                If _Disp Is Nothing Then _Disp = New Global.NXOpen.UF.UFDisp()
                Return _Disp
            End Get
            Set(value As Global.NXOpen.UF.UFDisp)
                _Disp = value
            End Set
        End Property
        Private _Drf As Global.NXOpen.UF.UFDrf
        Public Property [Drf] As Global.NXOpen.UF.UFDrf
            Get
                If _Drf Is Nothing Then _Drf = New Global.NXOpen.UF.UFDrf()
                Return _Drf
            End Get
            Set(value As Global.NXOpen.UF.UFDrf)
                _Drf = value
            End Set
        End Property
        Public Shared ReadOnly Property [GetUFSession] As Global.NXOpen.UF.UFSession
            Get
                Return Nothing
            End Get
        End Property
        Private _Group As Global.NXOpen.UF.UFGroup
        Public Property [Group] As Global.NXOpen.UF.UFGroup
            Get
                If _Group Is Nothing Then _Group = New Global.NXOpen.UF.UFGroup()
                Return _Group
            End Get
            Set(value As Global.NXOpen.UF.UFGroup)
                _Group = value
            End Set
        End Property
        Private _Layer As Global.NXOpen.UF.UFLayer
        Public Property [Layer] As Global.NXOpen.UF.UFLayer
            Get
                If _Layer Is Nothing Then _Layer = New Global.NXOpen.UF.UFLayer()
                Return _Layer
            End Get
            Set(value As Global.NXOpen.UF.UFLayer)
                _Layer = value
            End Set
        End Property
        Private _Modl As Global.NXOpen.UF.UFModl
        Public Property [Modl] As Global.NXOpen.UF.UFModl
            Get
                If _Modl Is Nothing Then _Modl = New Global.NXOpen.UF.UFModl()
                Return _Modl
            End Get
            Set(value As Global.NXOpen.UF.UFModl)
                _Modl = value
            End Set
        End Property
        Private _Mtx3 As Global.NXOpen.UF.UFMtx3
        Public Property [Mtx3] As Global.NXOpen.UF.UFMtx3
            Get
                If _Mtx3 Is Nothing Then _Mtx3 = New Global.NXOpen.UF.UFMtx3()
                Return _Mtx3
            End Get
            Set(value As Global.NXOpen.UF.UFMtx3)
                _Mtx3 = value
            End Set
        End Property
        Private _Mtx4 As Global.NXOpen.UF.UFMtx4
        Public Property [Mtx4] As Global.NXOpen.UF.UFMtx4
            Get
                If _Mtx4 Is Nothing Then _Mtx4 = New Global.NXOpen.UF.UFMtx4()
                Return _Mtx4
            End Get
            Set(value As Global.NXOpen.UF.UFMtx4)
                _Mtx4 = value
            End Set
        End Property
        Private _Ncgroup As Global.NXOpen.UF.UFNcgroup
        Public Property [Ncgroup] As Global.NXOpen.UF.UFNcgroup
            Get
                If _Ncgroup Is Nothing Then _Ncgroup = New Global.NXOpen.UF.UFNcgroup()
                Return _Ncgroup
            End Get
            Set(value As Global.NXOpen.UF.UFNcgroup)
                _Ncgroup = value
            End Set
        End Property
        Private _Obj As Global.NXOpen.UF.UFObj
        Public Property [Obj] As Global.NXOpen.UF.UFObj
            Get
                If _Obj Is Nothing Then _Obj = New Global.NXOpen.UF.UFObj()
                Return _Obj
            End Get
            Set(value As Global.NXOpen.UF.UFObj)
                _Obj = value
            End Set
        End Property
        Private _Param As Global.NXOpen.UF.UFParam
        Public Property [Param] As Global.NXOpen.UF.UFParam
            Get
                If _Param Is Nothing Then _Param = New Global.NXOpen.UF.UFParam()
                Return _Param
            End Get
            Set(value As Global.NXOpen.UF.UFParam)
                _Param = value
            End Set
        End Property
        Private _Part As Global.NXOpen.UF.UFPart
        Public Property [Part] As Global.NXOpen.UF.UFPart
            Get
                If _Part Is Nothing Then _Part = New Global.NXOpen.UF.UFPart()
                Return _Part
            End Get
            Set(value As Global.NXOpen.UF.UFPart)
                _Part = value
            End Set
        End Property
        Private _Point As Global.NXOpen.UF.UFPoint
        Public Property [Point] As Global.NXOpen.UF.UFPoint
            Get
                If _Point Is Nothing Then _Point = New Global.NXOpen.UF.UFPoint()
                Return _Point
            End Get
            Set(value As Global.NXOpen.UF.UFPoint)
                _Point = value
            End Set
        End Property
        Private _Setup As Global.NXOpen.UF.UFSetup
        Public Property [Setup] As Global.NXOpen.UF.UFSetup
            Get
                If _Setup Is Nothing Then _Setup = New Global.NXOpen.UF.UFSetup()
                Return _Setup
            End Get
            Set(value As Global.NXOpen.UF.UFSetup)
                _Setup = value
            End Set
        End Property
        Private _Tag As Global.NXOpen.UF.UFTag
        Public Property [Tag] As Global.NXOpen.UF.UFTag
            Get
                If _Tag Is Nothing Then _Tag = New Global.NXOpen.UF.UFTag()
                Return _Tag
            End Get
            Set(value As Global.NXOpen.UF.UFTag)
                _Tag = value
            End Set
        End Property
        Private _Trns As Global.NXOpen.UF.UFTrns
        Public Property [Trns] As Global.NXOpen.UF.UFTrns
            Get
                If _Trns Is Nothing Then _Trns = New Global.NXOpen.UF.UFTrns()
                Return _Trns
            End Get
            Set(value As Global.NXOpen.UF.UFTrns)
                _Trns = value
            End Set
        End Property
        Private _UF As Global.NXOpen.UF.UFUf
        Public Property [UF] As Global.NXOpen.UF.UFUf
            Get
                If _UF Is Nothing Then _UF = New Global.NXOpen.UF.UFUf()
                Return _UF
            End Get
            Set(value As Global.NXOpen.UF.UFUf)
                _UF = value
            End Set
        End Property
        Private _Ui As Global.NXOpen.UF.UFUi
        Public Property [Ui] As Global.NXOpen.UF.UFUi
            Get
                If _Ui Is Nothing Then _Ui = New Global.NXOpen.UF.UFUi()
                Return _Ui
            End Get
            Set(value As Global.NXOpen.UF.UFUi)
                _Ui = value
            End Set
        End Property
        Private _UiOnt As Global.NXOpen.UF.UFUiOnt
        Public Property [UiOnt] As Global.NXOpen.UF.UFUiOnt
            Get
                If _UiOnt Is Nothing Then _UiOnt = New Global.NXOpen.UF.UFUiOnt()
                Return _UiOnt
            End Get
            Set(value As Global.NXOpen.UF.UFUiOnt)
                _UiOnt = value
            End Set
        End Property
        Private _View As Global.NXOpen.UF.UFView
        Public Property [View] As Global.NXOpen.UF.UFView
            Get
                If _View Is Nothing Then _View = New Global.NXOpen.UF.UFView()
                Return _View
            End Get
            Set(value As Global.NXOpen.UF.UFView)
                _View = value
            End Set
        End Property
    End Class

    Partial Public Class [UFSetup]
        Public Sub [AskSetup](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
    End Class

    Partial Public Class [UFTag]
        Public Sub [AskHandleFromTag](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As String = Nothing)
        End Sub
        Public Function [AskTagOfHandle](Optional ByRef a0 As String = Nothing) As Global.NXOpen.Tag
            Return Nothing
        End Function
    End Class

    Partial Public Class [UFTrns]
        Public Sub [CreateRotationMatrix](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing, Optional ByRef a2 As Double = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
        Public Sub [CreateTranslationMatrix](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Double() = Nothing)
        End Sub
        Public Sub [TransformObjects](Optional ByRef a0 As Double() = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByRef a2 As Integer = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByRef a4 As Integer = Nothing, Optional ByRef a5 As Integer = Nothing, Optional ByRef a6 As Global.NXOpen.Tag() = Nothing, Optional ByRef a7 As Global.NXOpen.Tag = Nothing, Optional ByRef a8 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [UFUf]
        Public Sub [AskApplicationModule](Optional ByRef a0 As Integer = Nothing)
        End Sub
    End Class

    Partial Public Class [UFUi]
        Public Sub [ExitListingWindow]()
        End Sub
        Public Sub [IsListingWindowOpen](Optional ByRef a0 As Boolean = Nothing)
        End Sub
        Public Function [LockUgAccess](Optional ByVal a0 As Integer = Nothing) As Integer
            Return Nothing
        End Function
        Public Sub [MessageDialog](Optional ByRef a0 As String = Nothing, Optional ByVal a1 As Global.NXOpen.UF.UiMessageDialogType = Nothing, Optional ByRef a2 As String() = Nothing, Optional ByRef a3 As Integer = Nothing, Optional ByVal a4 As Boolean = Nothing, Optional ByRef a5 As Global.NXOpen.UF.UFUi.MessageButtons = Nothing, Optional ByRef a6 As Integer = Nothing)
        End Sub
        Public Sub [OpenListingWindow]()
        End Sub
        Public Sub [PointConstruct](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As Global.NXOpen.UF.UFUi.PointBaseMethod = Nothing, Optional ByRef a2 As Global.NXOpen.Tag = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Integer = Nothing)
        End Sub
        Public Sub [SetStatus](Optional ByVal a0 As String = Nothing)
        End Sub
        Public Sub [SpecifyVector](Optional ByVal a0 As String = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByRef a3 As Double() = Nothing, Optional ByRef a4 As Double() = Nothing, Optional ByRef a5 As Integer = Nothing)
        End Sub
        Public Sub [UnlockUgAccess](Optional ByVal a0 As Integer = Nothing)
        End Sub
        Public Sub [UpdateListingWindow]()
        End Sub
        Public Sub [WriteListingWindow](Optional ByVal a0 As String = Nothing)
        End Sub
        Partial Public Structure [MessageButtons]
            Public [button1] As Boolean
            Public [button2] As Boolean
            Public [button3] As Boolean
            Public [label1] As String
            Public [label2] As String
            Public [label3] As String
            Public [response1] As Integer
            Public [response2] As Integer
            Public [response3] As Integer
        End Structure
        Public Enum [PointBaseMethod]
            [None] = 0
        End Enum
    End Class

    Partial Public Class [UFUiOnt]
        Public Sub [AskSelectedNodes](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [AskView](Optional ByRef a0 As Global.NXOpen.UF.UFUiOnt.TreeMode = Nothing)
        End Sub
        Public Sub [Refresh]()
        End Sub
        Public Sub [SwitchView](ByVal a0 As Global.NXOpen.UF.UFUiOnt.TreeMode)
        End Sub
        Public Enum [TreeMode]
            [Geometry] = 0
            [GeometryView] = 1
            [Machine] = 2
            [MachineMethod] = 3
            [MachineTool] = 4
            [MachineView] = 5
            [Mctool] = 6
            [Method] = 7
            [MethodView] = 8
            [Order] = 9
            [OrderView] = 10
            [ProgramOrder] = 11
        End Enum
    End Class

    Partial Public Class [UFView]
        Public Sub [AskWorkView](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [Delete](Optional ByRef a0 As Global.NXOpen.Tag = Nothing)
        End Sub
    End Class

    Public Enum [UiMessageDialogType]
        [UF_UI_MESSAGE_ERROR] = 0
        [UF_UI_MESSAGE_INFORMATION] = 1
        [UF_UI_MESSAGE_QUESTION] = 2
        [UF_UI_MESSAGE_WARNING] = 3
        [UiMessageWarning] = 4
    End Enum

    Partial Public Class [curve_fit_data]
        Public Property [curve_fit_method] As Integer
        Public Property [maximum_degree] As Integer
        Public Property [maximum_segments] As Integer
    End Class

    Partial Public Class [proj_data]
        Public Property [multiplicity] As Integer
        Public Property [proj_type] As Integer
        Public Property [proj_vec] As Object
    End Class

End Namespace
