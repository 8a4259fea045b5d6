' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.Annotations

    Public Enum [AlignmentPosition]
        [TopCenter] = 0
    End Enum

    Public Enum [JogOrientation]
        [Left] = 0
    End Enum

    Public Enum [LeaderSide]
        [Right] = 0
    End Enum

    Public Enum [VerticalTextJustification]
        [FirstLine] = 0
    End Enum

End Namespace
