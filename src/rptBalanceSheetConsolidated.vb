''' <summary>
''' On load, the consolidated report viewer is allowed to show external images and then renders.
''' </summary>
Public Class rptBalanceSheetConsolidated

    Private Sub rptBalanceSheetConsolidated_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rvConsolidated.LocalReport.EnableExternalImages = True

        rvConsolidated.RefreshReport()
    End Sub
End Class
