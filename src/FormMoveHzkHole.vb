Public Class FormMoveHzkHole
End Class
