' Two click handlers share one modal GL account picker. On OK, each stores the picked account id
' in its own form field and shows the code and name in a label; on Cancel, nothing changes.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    Private Sub ButtonGLCode_HousingLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGLCode_HousingLoan.Click
        ' The loan account of housing loans: kept in the settings on close and chosen in the loan type.
        If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
            Housing_Loan_Code_ID = fSelectGL_All.Idgl4_return
            ' The label joins code and name with one space, so code 1101 and name Loans show as
            ' "1101 Loans".
            LabelHousingLoanCode.Text = (fSelectGL_All.gl4_code_return) & " " & fSelectGL_All.gl4_name_return
        End If
    End Sub

    Private Sub ButtonGLCode_Insurance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGLCode_Insurance.Click
        If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' This id goes into a separate field from the loan account's id.
            Housing_Loan_Insurance_ID = fSelectGL_All.Idgl4_return
            LabelInsurancePayable.Text = (fSelectGL_All.gl4_code_return) & " " & fSelectGL_All.gl4_name_return
        End If
    End Sub
End Class
