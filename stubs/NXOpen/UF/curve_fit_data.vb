' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [curve_fit_data]
        Public Property [curve_fit_method] As Integer
        Public Property [maximum_degree] As Integer
        Public Property [maximum_segments] As Integer
    End Class

End Namespace
