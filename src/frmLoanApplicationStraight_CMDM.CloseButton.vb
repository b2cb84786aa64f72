' Handles the close button, which doubles as Cancel: while labelled Cancel it abandons the pending
' loan entry and restores the previous loan instead of closing the form.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"

            ' The document number comes from the first row of the first loan table.
            Dim dockno As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

            DocumentUnUsed(dockno)

            ' The loan ID saved before the add is restored, so the refresh shows that earlier
            ' loan.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()

            TableLayout_Enable()

        Else
            Me.Close()

        End If

    End Sub

End Class
