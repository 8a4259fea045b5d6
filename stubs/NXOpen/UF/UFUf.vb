' Stand-in for Siemens NX (NXOpen.UF): the current application module (see Session.ApplicationModule).
' Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFUf]
        Public Sub [AskApplicationModule](ByRef applicationModule As Integer)
            applicationModule = Global.NXOpen.Session.GetSession().ApplicationModule
        End Sub
    End Class

End Namespace
