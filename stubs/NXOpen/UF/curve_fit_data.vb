' Stand-in for Siemens NX (NXOpen .NET API): the curve-fit settings of UF_CURVE_proj1 (method, maximum degree and segments).
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Structure [curve_fit_data]
        Public [curve_fit_method] As Integer
        Public [maximum_degree] As Integer
        Public [maximum_segments] As Integer
    End Structure

End Namespace
