' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Public Enum [FeatureSigns]
        [Nullsign] = 0
    End Enum

    Public Enum [ModlUnits]
        [ModlMmeter] = 0
        [ModlUnitsPart] = 1
    End Enum

    Public Enum [UiMessageDialogType]
        [UF_UI_MESSAGE_ERROR] = 0
        [UF_UI_MESSAGE_INFORMATION] = 1
        [UF_UI_MESSAGE_QUESTION] = 2
        [UF_UI_MESSAGE_WARNING] = 3
        [UiMessageWarning] = 4
    End Enum

End Namespace
