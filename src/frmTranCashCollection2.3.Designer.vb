Partial Class frmTranCashCollection2
    Inherits System.Windows.Forms.Form

End Class
