Public Class FormStopProcess
End Class
