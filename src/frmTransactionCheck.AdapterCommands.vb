Partial Class frmTransactionCheck

    ''' <summary>
    ''' Posted, not cancelled documents of one date (@doc_date, set before each fill) in the current
    ''' project, totalled per document number. Forward balances (FB, FL) are left out, as in the
    ''' unposted check.
    ''' </summary>
    Private Function CreateAdapterCommands_TransactionCheckDetailed() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim oAdap As New MySql.Data.MySqlClient.MySqlDataAdapter

        oAdap.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("select d.doc_type,t.doc_date,dn.doc_num,sum(td.debit) as debit,sum(td.credit) as credit, sum(td.debit)-sum(td.credit) as difference from trandet td left join tran t on t.idtran=td.idtran left join doc_type d on d.iddoc_type=t.iddoc_type left join doc_num dn on dn.iddoc_num=t.iddoc_num where t.posted='1' and t.cancelled='0' and t.doc_date=@doc_date and t.idproject=@idproject and d.doc_type <> 'FB' and d.doc_type <> 'FL' group by d.doc_type,dn.doc_num", myConn)
        oAdap.SelectCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 20, "doc_date")
        oAdap.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

        Return oAdap
    End Function

    ''' <summary>
    ''' Posted, not cancelled transactions of the current project totalled per date; a date whose
    ''' debits and credits differ shows a difference.
    ''' </summary>
    Private Function CreateAdapterCommands_TransactionCheck() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim oAdap As New MySql.Data.MySqlClient.MySqlDataAdapter

        oAdap.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand( _
              "SELECT t.doc_date,sum(td.debit) as debit,sum(td.credit) as credit, sum(td.debit)-sum(td.credit) as difference FROM trandet td " & _
              " LEFT join tran t on t.idtran=td.idtran" & _
              " LEFT join doc_type d on d.iddoc_type=t.iddoc_type" & _
              " WHERE t.posted='1' and t.cancelled='0' and d.doc_type <> 'FB' and d.doc_type <> 'FL' " & _
              " and t.idproject=@idproject GROUP by t.doc_date", myConn)
        oAdap.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

        Return oAdap
    End Function

End Class
