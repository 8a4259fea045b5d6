Partial Class FormSetup_Public
    Inherits System.Windows.Forms.Form

End Class
