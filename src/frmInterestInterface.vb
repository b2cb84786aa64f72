' Shows the GL account linked to a loan code, lets the user pick another through frmSelectGL, and
' on OK stores the picked account id under "interest_interface". Load reads the code given through
' interest_loan_code_pass, so that property must be set before the form is shown.
Imports MySql.Data.MySqlClient
Public Class frmInterestInterface
    Private interest_loan_code As String
    Public WriteOnly Property interest_loan_code_pass()
        Set(ByVal a As Object)
            interest_loan_code = a
        End Set
    End Property
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' idgl4 stays empty until a selection is confirmed, so with no pick nothing is saved, yet
        ' the dialog still returns OK.
        If idgl4 <> "" AndAlso Not SetVariableValues("interest_interface", idgl4) Then
            MsgBox("Saving variable save failed.")
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' One selector instance serves every click of ButtonSelect.
    ''' </summary>
    Dim fSelectGl As New frmSelectGL
    Dim idgl4 As String = ""

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        If fSelectGl.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            idgl4 = fSelectGl.Idgl4_return
            TextBoxCode.Text = fSelectGl.gl4_code_return
            TextBoxTitle.Text = fSelectGl.gl4_name_return
        End If
    End Sub

    Private Sub frmInterestInterface_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ret As GL_INFO
        ret = New GL_INFO
        ' Shows the account for the loan code, not the pending selection.
        ret = GetGLCodeName(interest_loan_code)
        TextBoxCode.Text = ret.gl4_code
        TextBoxTitle.Text = ret.gl4_name
    End Sub
End Class
