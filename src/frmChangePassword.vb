Imports MySql.Data.MySqlClient

''' <summary>
''' Tools > Change Password: the login is a server account (frmLogin connects with the password
''' plus gsPw), so the new password is set on that account.
''' </summary>
Public Class frmChangePassword

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If TextBoxOldPassword.Text <> gsUserPassword Then
            MsgBox("Old password is incorrect.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If TextBoxNewPassword.Text.Trim = "" Or TextBoxNewPassword.Text <> TextBoxConfirmPassword.Text Then
            MsgBox("New password and its confirmation must match and not be empty.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Try
            Using dcmd1 As New MySqlCommand("SET PASSWORD = PASSWORD(@password)", myConn)
                dcmd1.Parameters.AddWithValue("@password", TextBoxNewPassword.Text & gsPw)
                dcmd1.ExecuteNonQuery()
            End Using
            gsUserPassword = TextBoxNewPassword.Text
            Add_Audit_Trail("CHANGE PASSWORD", "", "")
            MsgBox("Password changed.", MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        End Try
    End Sub

End Class
