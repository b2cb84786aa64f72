''' <summary>
''' Client picker of the screens. It works as frmSelectClient2 (same grid, search and
''' *_return members); it adds closed_account_return, which the callers read to show "CLOSED
''' ACCOUNT" or "ACTIVE" for the chosen client.
''' </summary>
Public Class frmSelectClient
    Inherits frmSelectClient2

    ReadOnly Property closed_account_return() As Boolean
        Get
            Dim closed As Boolean = False
            If Idclient_return Is Nothing Then Return False
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT closed FROM client WHERE idclient=@idclient", myConn)
                cmd.Parameters.AddWithValue("@idclient", Idclient_return)
                Dim value As Object = cmd.ExecuteScalar()
                If value IsNot Nothing AndAlso Not IsDBNull(value) Then closed = CBool(value)
            End Using
            Return closed
        End Get
    End Property

End Class
