Imports MySql.Data.MySqlClient

Partial Class frmMigrationClient2

    ''' <summary>
    ''' Every client of the current project with the fields that the CSV transfer fills. The
    ''' command builder gives the adapter its UPDATE and DELETE commands (by idclient) for the
    ''' grid's save and delete.
    ''' </summary>
    Private Function CreateAdapterCommands_Client_ALL() As MySqlDataAdapter
        Dim oAdap As New MySqlDataAdapter

        oAdap.SelectCommand = New MySqlCommand("SELECT idclient, client_code, account_name, lastname, firstname, midname, " & _
                                               "birthdate, membership, gender, civilstatus, occupation, street, town, city, country, " & _
                                               "telephonehome, businesstype, client_category, idproject " & _
                                               "FROM client WHERE idproject=@idproject ORDER BY client_code", myConn)
        oAdap.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        Dim oBuilder As New MySqlCommandBuilder(oAdap)

        Return oAdap
    End Function

End Class
