' Stand-in for Siemens NX (NXOpen.UF): the work part's CAM setup, there once the session is in manufacturing.
' Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen.UF

    Partial Public Class [UFSetup]
        Public Sub [AskSetup](ByRef setup As Global.NXOpen.Tag)
            Dim s As Global.NXOpen.Session = Global.NXOpen.Session.GetSession()
            Dim p As Global.NXOpen.Part = s.Parts.Work
            setup = If(p IsNot Nothing AndAlso s.ApplicationModule = 16, p.CAMSetup.Tag, Global.NXOpen.Tag.Null)
        End Sub
    End Class

End Namespace
