Partial Class FormMoreCutParm
    Inherits System.Windows.Forms.Form

End Class
