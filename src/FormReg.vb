Public Class FormReg
End Class
