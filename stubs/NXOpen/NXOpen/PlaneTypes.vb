' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [PlaneTypes]
        Public Enum [AlternateType]
            [One] = 0
        End Enum
        Public Enum [MethodType]
            [FixedZ] = 0
            [PointDir] = 1
            [XAxisYAxis] = 2
            [XYZ] = 3
        End Enum
    End Class

End Namespace
