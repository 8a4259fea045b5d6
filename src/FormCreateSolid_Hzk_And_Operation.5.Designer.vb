Partial Class FormCreateSolid_Hzk_And_Operation
    Inherits System.Windows.Forms.Form

End Class
