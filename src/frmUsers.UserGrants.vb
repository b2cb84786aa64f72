Imports MySql.Data.MySqlClient

Partial Class frmUsers

    ''' <summary>
    ''' Creates the server login of a new user with the default password ("1234" plus gsPw, as
    ''' Reset Password sets it) and the standard privileges on the program's database; a
    ''' supervisor also gets GRANT OPTION. bGrant tells whether the grant ran. Returns False
    ''' (after the message) on any failure.
    ''' </summary>
    Private Function GrantUser(ByVal user_login As String, ByVal supervisor As Boolean, ByRef bGrant As Boolean) As Boolean
        Dim myCommand As New MySqlCommand
        bGrant = False
        Try
            Dim SafeLogin As String = MySqlHelper.EscapeString(Trim(user_login))
            If SafeLogin = "" Then Return False
            myCommand.Connection = myConn
            myCommand.CommandText = "CREATE USER IF NOT EXISTS '" & SafeLogin & "'@'%' IDENTIFIED BY '1234" & gsPw & "'"
            myCommand.ExecuteNonQuery()
            myCommand.CommandText = "GRANT select, insert, update, delete, execute ON `pellebexdb`.* TO '" & SafeLogin & "'@'%'" & _
                If(supervisor, " WITH GRANT OPTION", "")
            myCommand.ExecuteNonQuery()
            bGrant = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        Finally
            myCommand.Dispose()
        End Try
    End Function

End Class
