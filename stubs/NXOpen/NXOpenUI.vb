' Stand-in for Siemens NX (NXOpenUI): parenting a form to NX's main window is a plain no-op here.
' Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpenUI

    Partial Public Class [FormUtilities]
        Public Shared Sub [ReparentForm](ByVal form As Global.System.Windows.Forms.Form)
        End Sub
    End Class

End Namespace
