' Makes one button act as Cancel or Close, reading its caption as the mode: Cancel undoes a
' pending add, and Close closes the form.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    'Declared DataSet 
    '**************************************************
    'CLOSE FORM
    '**************************************************
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            ' The caption is reset first, so the next click closes the form.
            btnClose.Text = "Close"
            Dim DocumentNumber As String
            ' Needs at least one row in the loan DataSet's first table.
            DocumentNumber = CStr(myDataSetLoan.Tables(0).Rows(0)("iddoc_num"))
            Call DocumentUnUsed(DocumentNumber)
            ' Puts back the loan ID saved in Loan_ID_BeforeAdd before RefreshLoan runs.
            Loan_ID = Loan_ID_BeforeAdd
            Call RefreshLoan()
            Call TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub

End Class
