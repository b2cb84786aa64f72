' Turns the close button into a cancel during an add, undoing the add instead of closing.
Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The caption alone marks add mode.
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            Dim iddoc_num As String = CStr(myDataSetLoan.Tables(0).Rows(0)("iddoc_num"))
            DocumentUnUsed(iddoc_num)
            ' Restore the loan chosen before the add.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub

End Class
