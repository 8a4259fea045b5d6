' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Public Interface [IBaseCurve]
    End Interface

    Public Interface [IBasePlane]
    End Interface

    Partial Public Structure [Matrix3x3]
        Public [Xx] As Double
        Public [Xy] As Double
        Public [Xz] As Double
        Public [Yx] As Double
        Public [Yy] As Double
        Public [Yz] As Double
        Public [Zx] As Double
        Public [Zy] As Double
        Public [Zz] As Double
    End Structure

    Partial Public Structure [Point3d]
        Public [X] As Double
        Public [Y] As Double
        Public [Z] As Double
    End Structure

    Public Enum [Tag]
        [Null] = 0
    End Enum

    Partial Public Structure [Vector3d]
        Public [X] As Double
        Public [Y] As Double
        Public [Z] As Double
    End Structure

End Namespace
