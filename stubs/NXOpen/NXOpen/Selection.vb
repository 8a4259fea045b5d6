' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Selection]
        Public Function [SelectTaggedObject](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As String = Nothing, Optional ByRef a2 As Global.NXOpen.Selection.SelectionScope = Nothing, Optional ByVal a3 As Object = Nothing, Optional ByVal a4 As Boolean = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Global.NXOpen.TaggedObject = Nothing, Optional ByRef a8 As Global.NXOpen.Point3d = Nothing) As Global.NXOpen.Selection.Response
            Return Nothing
        End Function
        Public Function [SelectTaggedObjects](Optional ByRef a0 As String = Nothing, Optional ByRef a1 As String = Nothing, Optional ByRef a2 As Global.NXOpen.Selection.SelectionScope = Nothing, Optional ByRef a3 As Global.NXOpen.Selection.SelectionAction = Nothing, Optional ByRef a4 As Boolean = Nothing, Optional ByRef a5 As Boolean = Nothing, Optional ByRef a6 As Global.NXOpen.Selection.MaskTriple() = Nothing, Optional ByRef a7 As Global.NXOpen.TaggedObject() = Nothing) As Global.NXOpen.Selection.Response
            Return Nothing
        End Function
        Partial Public Structure [MaskTriple]
            Public [SolidBodySubtype] As Integer
            Public [Subtype] As Integer
            Public [Type] As Integer
        End Structure
        Public Enum [Response]
            [Back] = 0
            [Cancel] = 1
            [ObjectSelected] = 2
            [Ok] = 3
        End Enum
        Public Enum [SelectSolidBodySubtype]
            [All] = 0
        End Enum
        Public Enum [SelectSubtype]
            [All] = 0
            [CurveSegment] = 1
            [Line] = 2
            [SplineCurve] = 3
        End Enum
        Public Enum [SelectType]
            [Curve] = 0
            [SolidBody] = 1
        End Enum
        Public Enum [SelectionAction]
            [ClearAndEnableSpecific] = 0
        End Enum
        Public Enum [SelectionScope]
            [AnyInAssembly] = 0
            [WorkPart] = 1
        End Enum
    End Class

End Namespace
