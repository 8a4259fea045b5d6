' Stand-in for Siemens NX (NXOpen .NET API): a rule of given faces. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [FaceDumbRule]
        Inherits Global.NXOpen.SelectionIntentRule
        Friend Sub New(ByVal objs As IEnumerable)
            MyBase.New(objs)
        End Sub
    End Class

End Namespace
