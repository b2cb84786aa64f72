Partial Class frmChartofAccounts
    Inherits System.Windows.Forms.Form

End Class
