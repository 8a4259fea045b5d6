Public Class FormCharComb
End Class
