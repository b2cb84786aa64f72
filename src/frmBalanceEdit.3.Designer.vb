Partial Class frmBalanceEdit
    Inherits System.Windows.Forms.Form

End Class
