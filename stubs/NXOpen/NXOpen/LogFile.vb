' Stand-in for Siemens NX (NXOpen .NET API): the session log file's name. Not the real product.

Option Strict Off
Option Explicit On

Namespace Global.NXOpen

    Partial Public Class [LogFile]
        Inherits Global.NXOpen.TaggedObject
        Public ReadOnly Property [FileName] As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "nx_standin_" & System.Diagnostics.Process.GetCurrentProcess().Id & ".syslog")
    End Class

End Namespace
