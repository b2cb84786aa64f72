Imports MySql.Data.MySqlClient
Imports System.Math
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes every trandet_not_found row for idtran, using the shared myConn, which must already
    ''' be open.
    ''' </summary>
    Public Sub Reset_Not_found(ByVal idtran As String)
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "DELETE FROM trandet_not_found WHERE idtran=@idtran"
            cmd.Parameters.AddWithValue("@idtran", idtran)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Errors are only shown, not rethrown, so callers cannot detect failure.
            MsgBox(ex.Message)
        Finally
            ' Disposes the command, not the connection.
            cmd.Dispose()

        End Try
    End Sub
End Class
