Imports MySql.Data.MySqlClient

''' <summary>
''' Activation of an installation from the reply of the registration server (Computer
''' Registration). The reply is the installation's activation code; it is kept only when the
''' program's own licence check, GetValidDate, reads a user count and a valid date from it that has
''' not passed. Any other reply leaves the installation as it was.
''' </summary>
Module ModuleRegistration

    Function Save_Activation(ByVal idinstallation As String, ByVal computerid As String, ByVal computer_name As String, _
                             ByVal product_code As String, ByVal activation_code As String) As Boolean
        Dim accepted As Boolean = False
        If Trim(activation_code) = "" Or Trim(idinstallation & "") = "" Then Return False
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT activation FROM installation WHERE idinstallation=@idinstallation"
            cmd.Parameters.AddWithValue("@idinstallation", idinstallation)
            Dim previous As Object = cmd.ExecuteScalar()

            cmd.CommandText = "UPDATE installation SET activation=@activation WHERE idinstallation=@idinstallation"
            cmd.Parameters.AddWithValue("@activation", Trim(activation_code))
            cmd.ExecuteNonQuery()

            Dim license As String = GetValidDate(GetCustomerInfo("client_code"), product_code, computerid, computer_name)
            If Len(license) > 3 AndAlso IsNumeric(Strings.Left(license, 3)) AndAlso IsDate(license.Substring(3)) Then
                If CDate(license.Substring(3)) >= GetServerDate().Date Then accepted = True
            End If

            If accepted Then
                cmd.CommandText = "UPDATE installation SET user_number=@user_number, valid_date=@valid_date WHERE idinstallation=@idinstallation"
                cmd.Parameters.AddWithValue("@user_number", CStr(Val(Strings.Left(license, 3))))
                cmd.Parameters.AddWithValue("@valid_date", Format(CDate(license.Substring(3)), "yyyy-MM-dd"))
                cmd.ExecuteNonQuery()
            Else
                cmd.Parameters("@activation").Value = If(IsDBNull(previous) Or previous Is Nothing, DBNull.Value, previous)
                cmd.CommandText = "UPDATE installation SET activation=@activation WHERE idinstallation=@idinstallation"
                cmd.ExecuteNonQuery()
                MsgBox("Activation refused: the activation code is not valid for this computer.", MsgBoxStyle.Exclamation, "Computer Registration")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            accepted = False
        Finally
            cmd.Dispose()
        End Try
        Return accepted
    End Function

End Module
