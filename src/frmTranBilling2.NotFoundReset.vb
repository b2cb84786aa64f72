' Deletes every trandet_not_found row for one transaction id through the form's shared myConn
' connection, which must already be open; any error is shown in a message box instead of being
' raised.
Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    Public Sub Reset_Not_found(ByVal idtran As String)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Try
            With cmd
                .Connection = myConn
                .CommandText = "DELETE FROM trandet_not_found WHERE idtran=@idtran"
                ' A Nothing id is sent as an empty string, so only rows with an empty idtran are
                ' deleted.
                .Parameters.AddWithValue("@idtran", If(idtran, ""))
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

End Class
