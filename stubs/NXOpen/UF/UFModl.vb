' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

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
        Public Sub [CreateIsocurve](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByVal a1 As Integer = Nothing, Optional ByVal a2 As Double = Nothing, Optional ByRef a3 As Double = Nothing, Optional ByRef a4 As Global.NXOpen.Tag() = Nothing, Optional ByRef a5 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteBodyParms](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [DeleteObjectParms](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing)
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

End Namespace
