' Stand-in for Siemens NX (NXOpen .NET API): makes collectors. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [ScCollectorCollection]
        Inherits Global.NXOpen.TaggedObject
        Public Function [CreateCollector]() As Global.NXOpen.ScCollector
            Return New ScCollector()
        End Function
    End Class

End Namespace
