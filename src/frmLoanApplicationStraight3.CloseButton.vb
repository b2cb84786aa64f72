' The close button doubles as Cancel: it releases the pending loan's document number and restores
' the previous loan, or otherwise closes the form.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            Dim iddocnumled As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")
            DocumentUnUsed(iddocnumled)
            ' Restores the loan ID saved before adding, so the refresh reloads that loan.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub

End Class
