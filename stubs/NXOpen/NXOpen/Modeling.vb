' Stand-in for Siemens NX (NXOpen .NET API): kept as plain state. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [Modeling]
        Inherits Global.NXOpen.TaggedObject
        Public Property [NotifyOnDelete] As Boolean
    End Class

End Namespace
