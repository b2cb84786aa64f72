' Closes the form, or cancels a pending add by releasing its document number and restoring the
' prior loan.
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The button caption acts as the mode flag, so resetting it first makes the next click
        ' close.
        If Me.btnClose.Text = "Cancel" Then
            Me.btnClose.Text = "Close"
            Dim DocNumber As String = Me.myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
            DocumentUnUsed(DocNumber)
            Loan_ID = Loan_ID_BeforeAdd
            Call RefreshLoan()
            Call TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub


End Class
