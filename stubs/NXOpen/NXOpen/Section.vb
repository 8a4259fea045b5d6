' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Section]
        Inherits Global.NXOpen.DisplayableObject
        Public Sub [AddToSection](Optional ByRef a0 As Global.NXOpen.SelectionIntentRule() = Nothing, Optional ByRef a1 As Object = Nothing, Optional ByVal a2 As Object = Nothing, Optional ByVal a3 As Object = Nothing, Optional ByRef a4 As Global.NXOpen.Point3d = Nothing, Optional ByVal a5 As Global.NXOpen.Section.Mode = Nothing, Optional ByVal a6 As Boolean = Nothing)
        End Sub
        Public Sub [AllowSelfIntersection](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Property [AngleTolerance] As Double
        Public Property [ChainingTolerance] As Double
        Public Sub [Clear]()
        End Sub
        Public Sub [Destroy]()
        End Sub
        Public Property [DistanceTolerance] As Double
        Public Sub [GetStartAndDirectionOfLoop](Optional ByVal a0 As Integer = Nothing, Optional ByRef a1 As Global.NXOpen.Point3d = Nothing, Optional ByRef a2 As Global.NXOpen.Vector3d = Nothing)
        End Sub
        Public Sub [ReverseDirection]()
        End Sub
        Public Sub [SetAllowedEntityTypes](Optional ByVal a0 As Global.NXOpen.Section.AllowTypes = Nothing)
        End Sub
        Public Sub [SetInterpart](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Sub [SkipSorting](Optional ByVal a0 As Boolean = Nothing)
        End Sub
        Public Enum [AllowTypes]
            [CurvesAndPoints] = 0
            [OnlyCurves] = 1
            [OnlyPoints] = 2
        End Enum
        Public Enum [Mode]
            [Create] = 0
        End Enum
    End Class

End Namespace
