Public Class FormSetUp_More
End Class
