' Stand-in for Siemens NX (NXOpen .NET API): part preferences kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Preferences

    Partial Public Class [PartModeling]
        Inherits Global.NXOpen.TaggedObject
        Public Property [OptimizeCurve] As Boolean
        Public Property [OptimizeCurveAngleToleranceFactor] As Double = 1.0
        Public Property [OptimizeCurveDistanceToleranceFactor] As Double = 1.0
    End Class

    Partial Public Class [PartObject]
        Inherits Global.NXOpen.TaggedObject
        ' New objects' colour and line font (UF numbers: colour index, font 1 = solid).
        Public Function [GetColor](ByVal type As Global.NXOpen.Preferences.PartObject.ObjectType) As Integer
            Return 1
        End Function
        Public Function [GetLineFont](ByVal type As Global.NXOpen.Preferences.PartObject.ObjectType) As Integer
            Return 1
        End Function
        Public Enum [ObjectType]
            [General] = 0
            [Line] = 1
        End Enum
    End Class

End Namespace
