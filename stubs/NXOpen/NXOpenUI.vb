' Stand-in for Siemens NX (NXOpen .NET API): compile surface generated from the members ArcText calls.
' Not the real product: a plain replacement so the plug-in can be built and run without the host.

Option Strict Off
Option Explicit On

Namespace Global.NXOpenUI

    Partial Public Class [FormUtilities]
        Public Shared Sub [ReparentForm](Optional ByVal a0 As Global.System.Windows.Forms.Form = Nothing)
        End Sub
    End Class

End Namespace
