Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    Private Sub ButtonGLCode_Insurance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGLCode_Insurance.Click
        ' Cancelling the picker keeps the previously chosen account and its label unchanged.
        If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the identifier is stored; the label merely shows code and name.
            Housing_Loan_Insurance_ID = fSelectGL_All.Idgl4_return
            LabelInsurancePayable.Text = (fSelectGL_All.gl4_code_return) & " " & fSelectGL_All.gl4_name_return
        End If
    End Sub
End Class
