' Stand-in for Siemens NX (NXOpen .NET API): makes sections. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [SectionCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateSection](Optional ByVal chainingTolerance As Double = 0.0095, Optional ByVal distanceTolerance As Double = 0.01, Optional ByVal angleTolerance As Double = 0.5) As Global.NXOpen.Section
            Return New Section With {.ChainingTolerance = chainingTolerance, .DistanceTolerance = distanceTolerance, .AngleTolerance = angleTolerance}
        End Function
    End Class

End Namespace
