' Stand-in for Microsoft Excel (Office interop): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.Microsoft.Office.Core

    Public Enum [MsoTriState]
        [msoCTrue] = 0
        [msoFalse] = 1
    End Enum

End Namespace
