' Stand-in for Siemens NX (NXOpen .NET API): a rule of given curves, edges or points. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [CurveDumbRule]
        Inherits Global.NXOpen.SelectionIntentRule
        Friend Sub New(ByVal objs As IEnumerable)
            MyBase.New(objs)
        End Sub
    End Class

End Namespace
