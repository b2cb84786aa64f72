Imports MySql.Data.MySqlClient

''' <summary>
''' The audit trail: who did what, in which part of the program, and when.
''' </summary>
Public Module ModuleAudit

    ''' <summary>
    ''' Writes one audit_trail row for the current user and project: the activity (e.g. ADD,
    ''' POST, CANCEL, LOGOUT), the section (document type such as OR, CV, JV, LOAN, CLIENT) and a
    ''' description (document number, reason, ...). The server's clock dates the row.
    ''' </summary>
    Public Function Add_Audit_Trail(ByVal user_activity As String, ByVal section As String, ByVal description As String) As Boolean
        Dim ret As Boolean = False
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "INSERT INTO audit_trail SET idusers=@idusers, idproject=@idproject, user_activity=@user_activity, " & _
                              "section=@section, description=@description, computer_name=@computer_name, last_update=NOW()"
            cmd.Parameters.AddWithValue("@idusers", If(gsUserID = "", CObj(DBNull.Value), gsUserID))
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@user_activity", user_activity & "")
            cmd.Parameters.AddWithValue("@section", section & "")
            cmd.Parameters.AddWithValue("@description", description & "")
            cmd.Parameters.AddWithValue("@computer_name", gsComputerName & "")
            cmd.ExecuteNonQuery()
            ret = True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, "Audit Trail")
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

End Module
