' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFModl]
        Public Sub [AskCurrentFeature](Optional ByVal a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskFeatBody](Optional ByRef a0 As Global.NXOpen.Tag = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [AskOutOfDateFeatures](Optional ByRef a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [CreateBlend](Optional ByVal a0 As String = Nothing, Optional ByRef a1 As Global.NXOpen.Tag() = Nothing, Optional ByVal a2 As Integer = Nothing, Optional ByVal a3 As Integer = Nothing, Optional ByVal a4 As Integer = Nothing, Optional ByRef a5 As Double = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [CreateCylinder](Optional ByVal a0 As Global.NXOpen.UF.FeatureSigns = Nothing, Optional ByRef a1 As Global.NXOpen.Tag = Nothing, Optional ByRef a2 As Double() = Nothing, Optional ByRef a3 As String = Nothing, Optional ByRef a4 As String = Nothing, Optional ByRef a5 As Double() = Nothing, Optional ByRef a6 As Global.NXOpen.Tag = Nothing)
        End Sub
        Public Sub [DeleteBodyParms](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [DeleteObjectParms](Optional ByRef a0 As Global.NXOpen.Tag() = Nothing)
        End Sub
        Public Sub [Update]()
        End Sub
    End Class

End Namespace
