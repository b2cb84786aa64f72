Imports MySql.Data.MySqlClient

''' <summary>
''' Data adapters that several transaction and loan forms share (documents, their detail lines,
''' explanations, checks, loans and their schedules, clients), and the small commands that link
''' detail lines to loans and accounts and mark document and check numbers used. Every command
''' runs on the shared myConn. The forms set the select parameters, Fill a DataSet, and send the
''' edited rows back with Update.
''' </summary>
Public Module ModuleCommands

    ' Adds one parameter per column, each read from the row's column of the same name. The
    ' type comes from the value, so the same helper serves numbers, dates, text and blobs.
    Private Sub AddSourceParameters(ByVal cmd As MySqlCommand, ByVal ParamArray columns() As String)
        For Each col As String In columns
            Dim p As New MySqlParameter()
            p.ParameterName = "@" & col
            p.SourceColumn = col
            cmd.Parameters.Add(p)
        Next
    End Sub

    ' INSERT/UPDATE/DELETE of a single table: every given column is written; the key column
    ' (filled by the server on insert, and brought back into the inserted row) identifies the row.
    ' A column the form left empty (DBNull) takes the table's default, so NOT NULL flags and
    ' amounts that a screen does not set stay 0.
    Private Sub SetTableCommands(ByVal adapter As MySqlDataAdapter, ByVal table As String, ByVal key As String, ByVal ParamArray columns() As String)
        Dim sets As String = String.Join(", ", Array.ConvertAll(columns, Function(c) c & "=IFNULL(@" & c & ",DEFAULT(" & c & "))"))
        adapter.InsertCommand = New MySqlCommand("INSERT INTO " & table & " SET " & sets & "; SELECT LAST_INSERT_ID() AS " & key, myConn)
        adapter.InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord
        AddSourceParameters(adapter.InsertCommand, columns)
        adapter.UpdateCommand = New MySqlCommand("UPDATE " & table & " SET " & sets & " WHERE " & key & "=@" & key, myConn)
        AddSourceParameters(adapter.UpdateCommand, columns)
        AddSourceParameters(adapter.UpdateCommand, key)
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM " & table & " WHERE " & key & "=@" & key, myConn)
        AddSourceParameters(adapter.DeleteCommand, key)
    End Sub

    '*********************************************************************
    '           Documents: tran, trandet, explanation
    '*********************************************************************

    ''' <summary>
    ''' The document header (tran) with its document number, and the names the screens show
    ''' with it: document type, user, collector (col_name). Select parameters: @idproject,
    ''' @iddoc_type, @iddoc_num.
    ''' </summary>
    Public Function CreateAdapterCommands_Tran() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT t.idtran, t.idproject, t.iddoc_type, t.iddoc_num, d.doc_num, t.doc_date, t.posted, t.cancelled, " & _
                                                   "t.update_tag, t.reprint, t.summary, t.idusers, t.date_created, t.last_update, dt.doc_type, u.user_name, " & _
                                                   "(SELECT concat(c.firstname,' ',c.surname) FROM tran_collector tc JOIN collector c ON tc.idcollector=c.idcollector WHERE tc.idtran=t.idtran LIMIT 1) AS col_name " & _
                                                   "FROM tran t LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                                   "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN users u ON t.idusers=u.idusers " & _
                                                   "WHERE t.idproject=@idproject AND t.iddoc_type=@iddoc_type AND t.iddoc_num=@iddoc_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "tran", "idtran", "idproject", "iddoc_type", "iddoc_num", "doc_date", "posted", "cancelled",
                         "update_tag", "reprint", "summary", "idusers", "date_created")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The detail lines (trandet) of a document with their account, client, and the loan or
    ''' account register each line is linked to. Select parameter: @idtran.
    ''' </summary>
    Public Function CreateAdapterCommands_TranDet() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT dar.doc_num as doc_num_ar, dl.doc_num as doc_num_loan, c.client_code, c.account_name, g.gl4_code, " & _
                                                   "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, td.idtrandet, td.idtran, td.idgl4, " & _
                                                   "td.idclient, td.debit, td.credit, td.check_in, td.idcheck, l.idloan, ar.idaccount_register " & _
                                                   "FROM trandet td LEFT JOIN client c ON td.idclient=c.idclient LEFT JOIN gl4 g ON td.idgl4=g.idgl4 " & _
                                                   "LEFT JOIN trandet_account tda ON td.idtrandet=tda.idtrandet LEFT JOIN account_register ar ON tda.idaccount_register=ar.idaccount_register " & _
                                                   "LEFT JOIN doc_num dar ON ar.iddoc_num=dar.iddoc_num LEFT JOIN trandet_loan tdl ON td.idtrandet=tdl.idtrandet " & _
                                                   "LEFT JOIN loan l ON tdl.idloan=l.idloan LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num " & _
                                                   "WHERE td.idtran=@idtran ORDER BY td.idtrandet", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "trandet", "idtrandet", "idtran", "idgl4", "idclient", "debit", "credit", "check_in", "idcheck")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The explanation of a document. Select parameter: @idtran.
    ''' </summary>
    Public Function CreateAdapterCommands_Explanation() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idexplanation, idtran, explanation FROM explanation WHERE idtran=@idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "explanation", "idexplanation", "idtran", "explanation")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The used (or unused) document numbers of a document type in a project. The document
    ''' screens fill it with no type, which gives the empty list of the numbers they open in
    ''' the session. Select parameters: @idproject, @iddoc_type, @used.
    ''' </summary>
    Public Function CreateAdapterCommands_DocNum() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT iddoc_num, idproject, iddoc_type, doc_num, used FROM doc_num " & _
                                                   "WHERE idproject=@idproject AND iddoc_type=@iddoc_type AND used=@used ORDER BY iddoc_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@used", MySqlDbType.Bit).Value = True
        SetTableCommands(myAdapter, "doc_num", "iddoc_num", "idproject", "iddoc_type", "doc_num", "used")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Checks issued (check_out) and received (check_in)
    '*********************************************************************

    ''' <summary>
    ''' The checks issued by a document (check_out) with the check number and our bank. Select
    ''' parameter: @idtran.
    ''' </summary>
    Public Function CreateAdapterCommands_Check_Out() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        ' check_out keeps no client, maker, deposit or check type; the voucher screens hold these
        ' on the check row while they work, so they come back empty (typed as the check_in
        ' columns of the same name, through a join that never matches) and are not saved.
        myAdapter.SelectCommand = New MySqlCommand("SELECT co.idcheck_out, co.idtran, co.idcheck_num, cn.check_num AS check_number, cn.idbank_our, b.bankname, b.idgl4, " & _
                                                   "co.check_date, co.check_amount, co.payee, co.cleared, co.date_cleared, co.cancelled, " & _
                                                   "ci.idclient, cl.account_name, ci.maker, ci.deposited, ci.date_deposited, ci.check_type, ci.idbank_branch, ci.idcheck_in " & _
                                                   "FROM check_out co LEFT JOIN check_num cn ON co.idcheck_num=cn.idcheck_num LEFT JOIN bank_our b ON cn.idbank_our=b.idbank_our " & _
                                                   "LEFT JOIN check_in ci ON 1=0 LEFT JOIN client cl ON ci.idclient=cl.idclient " & _
                                                   "WHERE co.idtran=@idtran ORDER BY co.idcheck_out", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "check_out", "idcheck_out", "idtran", "idcheck_num", "check_date", "check_amount", "payee", "cleared", "date_cleared", "cancelled")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The checks received by a document (check_in) with the bank and branch names. Select
    ''' parameter: @idtran.
    ''' </summary>
    Public Function CreateAdapterCommands_Check() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT ci.idcheck_in, ci.idtran, ci.idclient, cl.account_name, ci.idbank, b.bankname, ci.idbank_branch, bb.branch, ci.check_number, " & _
                                                   "ci.check_date, ci.check_amount, ci.check_type, ci.payee, ci.maker, ci.deposited, ci.date_deposited, ci.cleared, ci.date_cleared, " & _
                                                   "ci.date_entered, ci.idusers FROM check_in ci LEFT JOIN bank b ON ci.idbank=b.idbank LEFT JOIN client cl ON ci.idclient=cl.idclient " & _
                                                   "LEFT JOIN bank_branch bb ON ci.idbank_branch=bb.idbank_branch WHERE ci.idtran=@idtran ORDER BY ci.idcheck_in", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "check_in", "idcheck_in", "idtran", "idclient", "idbank", "idbank_branch", "check_number", "check_date", "check_amount",
                         "check_type", "payee", "maker", "deposited", "date_deposited", "cleared", "date_cleared", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The check numbers issued to one of our banks, with the document that used each. Select
    ''' parameters: @idproject, @idbank_our.
    ''' </summary>
    Public Function CreateAdapterCommands_CheckNumber() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT c.idcheck_num, c.idproject, c.idbank_our, c.batch, c.check_num, c.used, c.cancelled, c.closed, c.date_closed, " & _
                                                   "c.date_entered, c.idusers, co.check_amount, co.check_date, co.payee, d.doc_num " & _
                                                   "FROM check_num c LEFT JOIN check_out co ON c.idcheck_num=co.idcheck_num LEFT JOIN tran t ON co.idtran=t.idtran " & _
                                                   "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE c.idproject=@idproject AND c.idbank_our=@idbank_our ORDER BY c.check_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idbank_our", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "check_num", "idcheck_num", "idproject", "idbank_our", "batch", "check_num", "used", "cancelled", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' Our banks (bank_our) of a project with their account. Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_BankCompanyEdit() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT b.idbank_our, b.idproject, b.bankname, b.idgl4, g.gl4_code, b.closed, b.date_closed, b.date_entered, b.idusers " & _
                                                   "FROM bank_our b LEFT JOIN gl4 g ON b.idgl4=g.idgl4 WHERE b.idproject=@idproject ORDER BY b.idbank_our", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "bank_our", "idbank_our", "idproject", "bankname", "idgl4", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Loans: loan, amort, comaker, pdc, net proceeds
    '*********************************************************************

    ''' <summary>
    ''' A loan with its client, document number, loan account and the user who entered it
    ''' (user_name, the screens' Created By). Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Loan() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT l.*, d.doc_num, c.client_code, c.account_name, g.gl4_code, g.gl4_name, u.user_name " & _
                                                   "FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN client c ON l.idclient=c.idclient " & _
                                                   "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN users u ON l.idusers=u.idusers WHERE l.idloan=@idloan", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "loan", "idloan", "idproject", "iddoc_num", "doc_date", "idgl4", "idclient", "idusers", "idloan_charges_type", "idmodepayment",
                         "loan_amount", "total_loan_amount", "interest_rate", "service_rate", "amortization", "numberpayment", "principal", "interest",
                         "service_fee", "service_amortize", "terms", "date_granted", "first_paydate", "maturity", "notes", "loan_status", "released",
                         "restructured", "litigation", "closed", "diminishing", "declining", "addon", "deducted", "payroll", "posted", "cancelled",
                         "loan_balance", "interest_forward", "service_add_on", "service_amount", "idtran", "share_amort", "savings_amort", "date_created",
                         "salary", "payslip_deduction")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The amortization schedule of a loan, in payment order (the loan screens write it with
    ''' their own INSERTs). Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Amortization() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT pay_order, date_payment, principal, interest, service, amount, balance, " & _
                                                   "service_balance, total_amort, loan_balance FROM amort WHERE idloan=@idloan ORDER BY pay_order", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The co-makers of a loan with their client, the account pledged and its number. Select
    ''' parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Comaker() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT cm.idcomaker, cm.idloan, cm.idclient, c.client_code, c.account_name, cm.idgl4, g.gl4_name, " & _
                                                   "cm.idaccount_register, d.doc_num, cm.amount FROM comaker cm LEFT JOIN client c ON cm.idclient=c.idclient " & _
                                                   "LEFT JOIN gl4 g ON cm.idgl4=g.idgl4 LEFT JOIN account_register a ON cm.idaccount_register=a.idaccount_register " & _
                                                   "LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num WHERE cm.idloan=@idloan ORDER BY cm.idcomaker", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "comaker", "idcomaker", "idloan", "idclient", "idgl4", "idaccount_register", "amount")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The post-dated checks of a loan with the bank name. Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_PDC() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT p.idpdc, p.idloan, p.pay_no, p.idbank, b.bankname, p.bank_account, p.check_number, p.check_date, " & _
                                                   "p.check_amount, p.principal, p.interest, p.service_fee FROM pdc p LEFT JOIN bank b ON p.idbank=b.idbank " & _
                                                   "WHERE p.idloan=@idloan ORDER BY p.pay_no", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "pdc", "idpdc", "idloan", "pay_no", "idbank", "bank_account", "check_number", "check_date", "check_amount", "principal", "interest", "service_fee")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The deductions from a loan's proceeds (trandet_netproceed): previous loans paid and
    ''' accounts credited, with their numbers. Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_TranDet_NetProceeds() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT tn.idtrandet_netproceed, tn.idloan, tn.idgl4, g.gl4_code, " & _
                                                   "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, tn.idclient, c.client_code, c.account_name, " & _
                                                   "tn.debit, tn.credit, tn.debit AS debit2, tn.credit AS credit2, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, " & _
                                                   "tn.idloan_previous, tn.idaccount_register FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 " & _
                                                   "LEFT JOIN client c ON tn.idclient=c.idclient LEFT JOIN loan l ON tn.idloan_previous=l.idloan " & _
                                                   "LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num " & _
                                                   "LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num WHERE tn.idloan=@idloan ORDER BY tn.idtrandet_netproceed", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "trandet_netproceed", "idtrandet_netproceed", "idloan", "idgl4", "idclient", "idaccount_register", "idloan_previous", "debit", "credit")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Clients: client, image, beneficiary, selection; users
    '*********************************************************************

    ''' <summary>
    ''' A client's photo and signature. Select parameter: @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_ClientImage() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idclient_image, idclient, client_image, signature, filesize, filesize2 FROM client_image WHERE idclient=@idclient", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "client_image", "idclient_image", "idclient", "client_image", "signature", "filesize", "filesize2")
        Return myAdapter
    End Function

    ''' <summary>
    ''' One client with every field of the profile and the user who made it (user_name, the
    ''' screens' Created by). Select parameter: @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Client() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT c.*, u.user_name FROM client c LEFT JOIN users u ON c.idusers=u.idusers WHERE c.idclient=@idclient", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "client", "idclient", "idproject", "client_code", "account_name", "lastname", "firstname", "midname", "spousename", "birthdate",
                         "membership", "gender", "idgender", "civilstatus", "idcivil_status", "education", "occupation", "employee_id", "street", "town", "city",
                         "country", "zipcode", "telephonehome", "mobilephone", "email", "businessname", "businesstype", "businessstreet", "businesstown",
                         "businesscity", "businesscountry", "businesszipcode", "businesstelephone", "businessfax", "incase_name", "incase_address",
                         "incase_relation", "incase_telephone", "idno_sss", "idno_tin", "idno_passport", "health_care", "idno_philhealth", "idno_pagibig",
                         "idno_driverslicense", "idno_pnp", "idno_policeclearance", "idno_postalid", "atm_number", "client_category", "idclient_category",
                         "idclient_type", "idclient_branch", "idgroup_area", "idcluster", "idrank", "idcollector", "subscribed_capital", "voting_right",
                         "in_good_standing", "withvehicle", "supplier", "exclude", "damayan_member", "closed", "date_closed", "date_change_status",
                         "date_created", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' A client's beneficiaries with the user who entered each. Select parameter: @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Beneficiary() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT b.idbeneficiary, b.idclient, b.name, b.relation, b.birthdate, b.date_entered, b.idusers, u.user_name " & _
                                                   "FROM beneficiary b LEFT JOIN users u ON b.idusers=u.idusers WHERE b.idclient=@idclient ORDER BY b.idbeneficiary", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "beneficiary", "idbeneficiary", "idclient", "name", "relation", "birthdate", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The clients of the current project for the client selection lists (code and name).
    ''' </summary>
    Public Function CreateAdapterCommands_ClientSelect() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idclient, client_code, account_name FROM client WHERE idproject=@idproject ORDER BY account_name", myConn)
        myAdapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The program's users (users table): the list the document screens look up the user who
    ''' entered a document in.
    ''' </summary>
    Public Function CreateAdapterCommands_Users() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idusers, user_login, user_name, initial, admin, closed, blocked, idcollector, collector_change FROM users ORDER BY user_login", myConn)
        Return myAdapter
    End Function

    '*********************************************************************
    '           Links of detail lines; document, check and loan flags
    '*********************************************************************

    ''' <summary>
    ''' Links a detail line to a loan (trandet_loan).
    ''' </summary>
    Public Sub TrandetLoanAdd(ByVal idtrandet As String, ByVal idloan As String)
        Update_Trandet_Loan(idtrandet, idloan)
    End Sub

    ''' <summary>
    ''' Removes the loan link of a detail line.
    ''' </summary>
    Public Sub TrandetLoanDelete(ByVal idtrandet As String)
        ExecuteWithId("DELETE FROM trandet_loan WHERE idtrandet=@id", idtrandet)
    End Sub

    ''' <summary>
    ''' Links a detail line to a client's account (trandet_account).
    ''' </summary>
    Public Sub TrandetAccountAdd(ByVal idtrandet As String, ByVal idaccount_register As String)
        Update_Trandet_Account(idtrandet, idaccount_register)
    End Sub

    ''' <summary>
    ''' Removes the account link of a detail line.
    ''' </summary>
    Public Sub TrandetAccountDelete(ByVal idtrandet As String)
        ExecuteWithId("DELETE FROM trandet_account WHERE idtrandet=@id", idtrandet)
    End Sub

    ''' <summary>
    ''' Marks a document number used (doc_num.used).
    ''' </summary>
    Public Sub DocumentUsed(ByVal iddoc_num As String)
        Set_UsedToDocNum(iddoc_num)
    End Sub

    ''' <summary>
    ''' Gives a document number back (doc_num.used cleared), e.g. when its document is cancelled.
    ''' </summary>
    Public Sub DocumentUnUsed(ByVal iddoc_num As String)
        ResetDocNum(iddoc_num)
    End Sub

    ''' <summary>
    ''' Takes back a voucher whose save stopped after its header was written: the header of the
    ''' document number, its saved lines and their loan and account links go, and the number is
    ''' given back.
    ''' </summary>
    Public Sub DeleteUnfinishedVoucher(ByVal iddoc_num As String)
        ExecuteWithId("DELETE t, d, l, a FROM tran t LEFT JOIN trandet d ON d.idtran=t.idtran LEFT JOIN trandet_loan l ON l.idtrandet=d.idtrandet " &
            "LEFT JOIN trandet_account a ON a.idtrandet=d.idtrandet WHERE t.iddoc_num=@id", iddoc_num)
        DocumentUnUsed(iddoc_num)
    End Sub

    ''' <summary>
    ''' Marks a check number used (check_num.used).
    ''' </summary>
    Public Sub Set_CheckUsed(ByVal idcheck_num As String)
        ExecuteWithId("UPDATE check_num SET used='1' WHERE idcheck_num=@id", idcheck_num)
    End Sub

    ''' <summary>
    ''' Gives a check number back (check_num.used cleared).
    ''' </summary>
    Public Sub ReSet_CheckUsed(ByVal idcheck_num As String)
        ExecuteWithId("UPDATE check_num SET used='0' WHERE idcheck_num=@id", idcheck_num)
    End Sub

    ''' <summary>
    ''' The check number (idcheck_num) the voucher idtran issued, "" when it has none.
    ''' </summary>
    Public Function Get_IDCheck_Num(ByVal idtran As Integer) As String
        Dim cmd As New MySqlCommand("SELECT idcheck_num FROM check_out WHERE idtran=@idtran AND idcheck_num IS NOT NULL LIMIT 1", myConn)
        cmd.Parameters.AddWithValue("@idtran", idtran)
        Dim o As Object = cmd.ExecuteScalar()
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return CStr(o)
    End Function

    ''' <summary>
    ''' Marks a loan released (its proceeds paid out) when its voucher is posted.
    ''' </summary>
    Public Sub LoanReleased_Set(ByVal idloan As String)
        ExecuteWithId("UPDATE loan SET released='1' WHERE idloan=@id", idloan)
    End Sub

    ''' <summary>
    ''' Marks a loan not released again (its voucher cancelled or unposted).
    ''' </summary>
    Public Sub LoanReleased_UnSet(ByVal idloan As String)
        ExecuteWithId("UPDATE loan SET released='0' WHERE idloan=@id", idloan)
    End Sub

    ''' <summary>
    ''' Records the collector of a collection document (tran_collector).
    ''' </summary>
    Public Sub TranCollectorAdd(ByVal idtran As String, ByVal idcollector As String)
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "INSERT INTO tran_collector SET idtran=@idtran, idcollector=@idcollector"
            cmd.Parameters.AddWithValue("@idtran", idtran & "")
            cmd.Parameters.AddWithValue("@idcollector", idcollector & "")
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    Private Sub ExecuteWithId(ByVal sql As String, ByVal id As Object)
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@id", If(id Is Nothing OrElse IsDBNull(id), CObj(DBNull.Value), id.ToString))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    '*********************************************************************
    '           Selection lists and small setup tables
    '*********************************************************************

    ''' <summary>
    ''' The chart-of-accounts entries of a project whose code matches a pattern, for the interface
    ''' setups (cash on hand, admin fee, withdrawal). Select parameters: @idproject, @gl4_code.
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_All() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT g.idgl4, g.idproject, g.gl4_code, " & _
                                                   "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, g.debit " & _
                                                   "FROM gl4 g WHERE g.idproject=@idproject AND g.gl4_code LIKE @gl4_code ORDER BY g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar)
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE gl4 SET debit=@debit WHERE idgl4=@idgl4", myConn)
        AddSourceParameters(myAdapter.UpdateCommand, "debit", "idgl4")
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM gl4 WHERE idgl4=@idgl4", myConn)
        AddSourceParameters(myAdapter.DeleteCommand, "idgl4")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The loan accounts of a project (subsidiary accounts with a loan interest account) whose
    ''' code matches a pattern. Select parameters: @idproject, @gl4_code.
    ''' </summary>
    Public Function CreateAdapterCommands_SelectLoanType() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name, short_name FROM gl4 " & _
                                                   "WHERE idproject=@idproject AND gl4_code LIKE @gl4_code AND subsidiary='1' AND account='0' " & _
                                                   "AND (NOT isnull(interest) OR NOT isnull(interest_dim)) ORDER BY gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The order in which billing payments are applied to the loan accounts (priority_loan of
    ''' the current project).
    ''' </summary>
    Public Function CreateAdapterCommands_PriorityTableLoan() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idpriority_loan, idproject, idgl4, value FROM priority_loan WHERE idproject=@idproject ORDER BY idpriority_loan", myConn)
        myAdapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        Return myAdapter
    End Function

    ''' <summary>
    ''' Posted loans whose proceeds are not released yet, for the release vouchers. Select
    ''' parameters: @idproject, @client_code (pattern on code or name).
    ''' </summary>
    Public Function CreateAdapterCommands_LoanNewReleased() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT l.idloan, l.idproject, l.iddoc_num, d.doc_num, l.doc_date, l.idclient, c.client_code, c.account_name, " & _
                                                   "l.idgl4, g.gl4_code, g.gl4_name, l.idloan_charges_type, l.loan_amount, l.principal, l.interest, l.service_fee, " & _
                                                   "l.amortization, l.terms, l.date_granted, l.maturity, l.posted, l.released, l.closed, l.cancelled " & _
                                                   "FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN client c ON l.idclient=c.idclient " & _
                                                   "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 WHERE l.idproject=@idproject AND l.posted='1' AND l.released='0' " & _
                                                   "AND l.cancelled='0' AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) ORDER BY d.doc_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The open accounts of the clients matching a pattern, with the hold-out amounts, for
    ''' withdrawals. Select parameters: @idproject, @client_code (pattern on code or name).
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSelect_Withdrawal() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT a.idaccount_register, a.idproject, a.iddoc_num, d.doc_num, a.doc_date, a.idclient, c.client_code, c.account_name, " & _
                                                   "a.idgl4, g.gl4_code, IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, " & _
                                                   "a.idusers, a.sched_payment, a.idmodepayment, a.holdout, a.closed, a.posted " & _
                                                   "FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN client c ON a.idclient=c.idclient " & _
                                                   "LEFT JOIN gl4 g ON a.idgl4=g.idgl4 WHERE a.idproject=@idproject AND a.closed='0' " & _
                                                   "AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) ORDER BY c.account_name, g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The group areas whose name matches a pattern. Select parameter: @group_area.
    ''' </summary>
    Public Function CreateAdapterCommands_GroupArea() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgroup_area, idproject, group_area, closed, date_closed, date_entered, idusers FROM group_area " & _
                                                   "WHERE group_area LIKE @group_area ORDER BY group_area", myConn)
        myAdapter.SelectCommand.Parameters.Add("@group_area", MySqlDbType.VarChar)
        SetTableCommands(myAdapter, "group_area", "idgroup_area", "idproject", "group_area", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The events (meetings, elections) with their date and notes.
    ''' </summary>
    Public Function CreateAdapterCommands_EventsRecord() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents, events_desc, events_date, events_notes FROM events ORDER BY events_date DESC, idevents DESC", myConn)
        SetTableCommands(myAdapter, "events", "idevents", "events_desc", "events_date", "events_notes")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Dividend and patronage refund documents
    '*********************************************************************

    ''' <summary>
    ''' The dividend document header (dividend) by document number. Select parameters:
    ''' @idproject, @iddoc_type (not stored on dividend; kept for the callers), @iddoc_num; update_tag
    ''' comes from the posted transaction (tran) of the computation.
    ''' </summary>
    Public Function CreateAdapterCommands_Tran_Dividend() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT v.iddividend, v.idproject, v.idtran, v.iddoc_num, d.doc_num, @iddoc_type AS iddoc_type, v.idgl4, v.doc_date, " & _
                                                   "v.firstmonth, v.number_months, v.allocated_income, v.dividend_factor, v.exclude_closed, v.exclude_dlq, " & _
                                                   "v.posted, v.cancelled, t.update_tag, v.date_created, v.idusers FROM dividend v LEFT JOIN doc_num d ON v.iddoc_num=d.iddoc_num " & _
                                                   "LEFT JOIN tran t ON v.idtran=t.idtran " & _
                                                   "WHERE v.idproject=@idproject AND v.iddoc_num=@iddoc_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "dividend", "iddividend", "idproject", "idtran", "iddoc_num", "idgl4", "doc_date", "firstmonth", "number_months",
                         "allocated_income", "dividend_factor", "exclude_closed", "exclude_dlq", "posted", "cancelled", "date_created", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The member lines of a dividend document (div_det) with the client and account numbers.
    ''' Select parameter: @iddividend.
    ''' </summary>
    Public Function CreateAdapterCommands_Tran_Dividend_Details() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT dd.iddiv_det, dd.iddividend, dd.idclient, c.client_code, c.account_name, dd.idaccount_register, d.doc_num, " & _
                                                   "dd.idgl4, IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as short_name, " & _
                                                   "dd.mon1, dd.mon2, dd.mon3, dd.mon4, dd.mon5, dd.mon6, dd.mon7, dd.mon8, dd.mon9, dd.mon10, dd.mon11, dd.mon12, " & _
                                                   "dd.average, dd.dividend, dd.patref, dd.dlq, dd.excluded, dd.closed FROM div_det dd LEFT JOIN client c ON dd.idclient=c.idclient " & _
                                                   "LEFT JOIN account_register a ON dd.idaccount_register=a.idaccount_register LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num " & _
                                                   "LEFT JOIN gl4 g ON dd.idgl4=g.idgl4 WHERE dd.iddividend=@iddividend ORDER BY c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@iddividend", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "div_det", "iddiv_det", "iddividend", "idclient", "idaccount_register", "idgl4", "mon1", "mon2", "mon3", "mon4", "mon5",
                         "mon6", "mon7", "mon8", "mon9", "mon10", "mon11", "mon12", "average", "dividend", "patref", "dlq", "excluded", "closed")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Billing statements
    '*********************************************************************

    ''' <summary>
    ''' The members billed on a billing statement (trandet_billing) with their total bill and
    ''' payment. Select parameter: @idtran.
    ''' </summary>
    Public Function CreateAdapterCommands_TranDet_Billing() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT tb.idtrandet_billing, tb.idtran, tb.idclient, c.client_code, c.account_name, c.employee_id, " & _
                                                   "tb.total_bill, tb.payment, (tb.total_bill - tb.payment) AS difference " & _
                                                   "FROM trandet_billing tb LEFT JOIN client c ON tb.idclient=c.idclient WHERE tb.idtran=@idtran ORDER BY c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "trandet_billing", "idtrandet_billing", "idtran", "idclient", "total_bill", "payment")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The loan and account lines of one member's bill (trandet_billingdetail) with the account
    ''' and the loan or account number. Select parameter: @idtrandet_billing.
    ''' </summary>
    Public Function CreateAdapterCommands_TranDet_BillingDetails() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT bd.idtrandet_billingdetail, bd.idtrandet_billing, bd.idtran, bd.idclient, c.client_code, c.account_name, " & _
                                                   "bd.idgl4, g.gl4_code, IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, " & _
                                                   "bd.idloan, dl.doc_num AS doc_num_loan, bd.idaccount_register, da.doc_num AS doc_num_ar, " & _
                                                   "bd.current_billing, bd.arrears, bd.billing, bd.payment FROM trandet_billingdetail bd " & _
                                                   "LEFT JOIN client c ON bd.idclient=c.idclient LEFT JOIN gl4 g ON bd.idgl4=g.idgl4 " & _
                                                   "LEFT JOIN loan l ON bd.idloan=l.idloan LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num " & _
                                                   "LEFT JOIN account_register a ON bd.idaccount_register=a.idaccount_register LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num " & _
                                                   "WHERE bd.idtrandet_billing=@idtrandet_billing ORDER BY bd.idtrandet_billingdetail", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtrandet_billing", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "trandet_billingdetail", "idtrandet_billingdetail", "idtrandet_billing", "idtran", "idclient", "idgl4", "idloan",
                         "idaccount_register", "current_billing", "arrears", "billing", "payment")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The lines of an imported billing file (trandet_billing_adb) as read from the file.
    ''' </summary>
    Public Function CreateAdapterCommands_TranDet_BillingDetails_ADB() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idtrandet_billing_adb, client_code, client_name, loan_ref, loan_title, tran_code, principal, interest, " & _
                                                   "arrear_principal, arrear_interest, fines, total_bill, payment, difference FROM trandet_billing_adb ORDER BY idtrandet_billing_adb", myConn)
        SetTableCommands(myAdapter, "trandet_billing_adb", "idtrandet_billing_adb", "client_code", "client_name", "loan_ref", "loan_title", "tran_code",
                         "principal", "interest", "arrear_principal", "arrear_interest", "fines", "total_bill", "payment", "difference")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Client verification: a member's accounts and loans
    '*********************************************************************

    ' A member's accounts of one side (credit-side savings and shares, or debit-side accounts)
    ' with their number and account type.
    Private Function VerificationAccountsAdapter(ByVal debit_side As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT a.idaccount_register, d.doc_num, IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as short_name, " & _
                                                   "g.gl4_code, a.idgl4, a.closed FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num " & _
                                                   "LEFT JOIN gl4 g ON a.idgl4=g.idgl4 WHERE a.idproject=@idproject AND a.idclient=@idclient AND g.debit='" & debit_side & "' " & _
                                                   "ORDER BY g.gl4_code, d.doc_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ' The posted lines of one account in date order; balance and interest are filled in by the
    ' screen as it walks the lines.
    Private Function VerificationAccountsDetailsAdapter() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT td.idtrandet, t.doc_date, dt.doc_type, d.doc_num, td.debit, td.credit, 0.00 AS interest, 0.00 AS balance, td.check_in " & _
                                                   "FROM trandet td JOIN trandet_account ta ON td.idtrandet=ta.idtrandet JOIN tran t ON td.idtran=t.idtran " & _
                                                   "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                                   "WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' ORDER BY t.doc_date, t.idtran, td.idtrandet", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ' A member's posted loans, open (closed 0) or paid (closed 1).
    Private Function VerificationLoansAdapter(ByVal closed As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT l.idloan, d.doc_num, IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as short_name, " & _
                                                   "l.total_loan_amount, l.loan_amount, l.date_granted, l.first_paydate, l.maturity, l.amortization, l.terms, l.addon, " & _
                                                   "l.service_add_on, l.diminishing, l.service_amount, l.service_rate, l.idgl4, l.idclient, l.interest, l.service_fee, " & _
                                                   "l.closed, l.principal, l.interest_rate, IF(l.diminishing,'DIMINISHING',IF(l.addon,'ADD-ON','DEDUCTED')) AS interest_type " & _
                                                   "FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                                                   "WHERE l.idproject=@idproject AND l.idclient=@idclient AND l.posted='1' AND l.cancelled='0' AND l.closed='" & closed & "' " & _
                                                   "ORDER BY l.date_granted, l.idloan", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ''' <summary>
    ''' A member's savings and share accounts. Select parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_Accounts() As MySqlDataAdapter
        Return VerificationAccountsAdapter("0")
    End Function

    ''' <summary>
    ''' A member's debit-side accounts (receivables). Select parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_DebitAccounts() As MySqlDataAdapter
        Return VerificationAccountsAdapter("1")
    End Function

    ''' <summary>
    ''' The ledger of a savings or share account. Select parameter: @idaccount_register.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_AccountsDetails() As MySqlDataAdapter
        Return VerificationAccountsDetailsAdapter()
    End Function

    ''' <summary>
    ''' The ledger of a debit-side account. Select parameter: @idaccount_register.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_DebitAccountsDetails() As MySqlDataAdapter
        Return VerificationAccountsDetailsAdapter()
    End Function

    ''' <summary>
    ''' A member's open loans. Select parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_Loans() As MySqlDataAdapter
        Return VerificationLoansAdapter("0")
    End Function

    ''' <summary>
    ''' A member's paid (closed) loans. Select parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistory() As MySqlDataAdapter
        Return VerificationLoansAdapter("1")
    End Function

    '*********************************************************************
    '           Account register, loan selection, events
    '*********************************************************************

    ''' <summary>
    ''' The clients' accounts (account_register) whose client code or name matches, with the
    ''' account number, account type and mode of payment. Select parameters: @idproject,
    ''' @client_code (a pattern, or the exact code).
    ''' </summary>
    Public Function CreateAdapterCommands_AccountRegister() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT a.idaccount_register, a.idproject, a.iddoc_num, d.doc_num, a.doc_date, a.idgl4, " & _
                                                   "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, a.idclient, c.client_code, c.account_name, " & _
                                                   "a.idusers, a.sched_payment, a.idmodepayment, m.modepayment, a.forwarded, a.forward_balance, a.holdout, a.closed, a.posted, " & _
                                                   "a.date_created FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON a.idgl4=g.idgl4 " & _
                                                   "LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN modepayment m ON a.idmodepayment=m.idmodepayment " & _
                                                   "WHERE a.idproject=@idproject AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) " & _
                                                   "ORDER BY c.account_name, g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        SetTableCommands(myAdapter, "account_register", "idaccount_register", "idproject", "iddoc_num", "doc_date", "idgl4", "idclient", "idusers",
                         "sched_payment", "idmodepayment", "forwarded", "forward_balance", "holdout", "closed", "posted", "date_created")
        Return myAdapter
    End Function

    ''' <summary>
    ''' Released, posted loans of the clients whose code or name matches, for the loan
    ''' selection lists. Select parameters: @idproject, @client_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased_Straight_Select() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT l.idloan, l.idproject, l.iddoc_num, d.doc_num, l.idclient, c.client_code, c.account_name, l.idgl4, " & _
                                                   "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, l.loan_amount, l.date_granted, " & _
                                                   "l.diminishing, l.posted, l.released FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                                                   "LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                                                   "WHERE l.idproject=@idproject AND l.posted='1' AND l.released='1' AND l.cancelled='0' " & _
                                                   "AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) ORDER BY c.account_name, l.date_granted", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The members who attended an event, all of them or those of one precinct. Select
    ''' parameters: @idevents, @idevents_precinct (left empty for every precinct).
    ''' </summary>
    Public Function CreateAdapterCommands_EventsAttendance() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT ea.idevents_attendance, ea.idevents, ea.idevents_precinct, p.precinct, ea.idclient, c.client_code, c.account_name " & _
                                                   "FROM events_attendance ea LEFT JOIN client c ON ea.idclient=c.idclient LEFT JOIN events_precinct p ON ea.idevents_precinct=p.idevents_precinct " & _
                                                   "WHERE ea.idevents=@idevents AND (@idevents_precinct IS NULL OR ea.idevents_precinct=@idevents_precinct) " & _
                                                   "ORDER BY c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idevents_precinct", MySqlDbType.Int32).Value = DBNull.Value
        SetTableCommands(myAdapter, "events_attendance", "idevents_attendance", "idevents", "idevents_precinct", "idclient")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The candidates of an event's election with the position each runs for. Select parameter:
    ''' @idevents.
    ''' </summary>
    Public Function CreateAdapterCommands_Events_Election_Candidates() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT ec.idevents_election_candidates, ec.idevents, ec.idclient, c.client_code, c.account_name, " & _
                                                   "ec.idevents_candidate_position, cp.candidate_position FROM events_election_candidates ec " & _
                                                   "LEFT JOIN client c ON ec.idclient=c.idclient LEFT JOIN events_candidate_position cp ON ec.idevents_candidate_position=cp.idevents_candidate_position " & _
                                                   "WHERE ec.idevents=@idevents ORDER BY cp.idevents_candidate_position, c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "events_election_candidates", "idevents_election_candidates", "idevents", "idclient", "idevents_candidate_position")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The posted lines of a loan on its principal, interest and service fee accounts, one row
    ''' per line (the loan ledger). Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetailsEdit(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in " & _
                                                   "FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran " & _
                                                   "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 " & _
                                                   "WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) " & _
                                                   "ORDER BY t.doc_date,td.idtrandet", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The principal movements of a paid loan, one row per document. Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(td.idgl4=@principal_id,td.debit,0)) as debit, " & _
                                                   "sum(if(td.idgl4=@principal_id,td.credit,0)) as credit, td.idgl4, td.check_in FROM trandet td " & _
                                                   "LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran " & _
                                                   "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                                   "WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) " & _
                                                   "GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        Return myAdapter
    End Function

    '*********************************************************************
    '           Chart of accounts and account setups (gl1..gl4)
    '*********************************************************************

    ''' <summary>
    ''' The first level of the chart of accounts (assets, liabilities, ...).
    ''' </summary>
    Public Function CreateAdapterCommands_GL1() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgl1, gl1_code, gl1_name FROM gl1 ORDER BY gl1_code", myConn)
        SetTableCommands(myAdapter, "gl1", "idgl1", "gl1_code", "gl1_name")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The second level under a first-level account. Select parameter: @idgl1.
    ''' </summary>
    Public Function CreateAdapterCommands_GL2() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgl2, idgl1, gl2_code, gl2_name, nolevel FROM gl2 WHERE idgl1=@idgl1 ORDER BY gl2_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idgl1", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "gl2", "idgl2", "idgl1", "gl2_code", "gl2_name", "nolevel")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The third level under a second-level account. Select parameter: @idgl2.
    ''' </summary>
    Public Function CreateAdapterCommands_GL3() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgl3, idgl2, gl3_code, gl3_code_level, gl3_name, nolevel FROM gl3 " & _
                                                   "WHERE idgl2=@idgl2 ORDER BY gl3_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idgl2", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "gl3", "idgl3", "idgl2", "gl3_code", "gl3_code_level", "gl3_name", "nolevel")
        Return myAdapter
    End Function

    Private Const GL4_SELECT As String = "SELECT g.idgl4, g.idproject, g.idgl3, g3.gl3_code_level, g3.gl3_name, g.gl4_code, g.gl4_name, g.short_name, g.trans_code, " & _
                                         "g.debit, g.account, g.subsidiary, g.bank, g.interest, g.service, g.fines, g.fines_rate, g.fines_rate_after, g.rebate, " & _
                                         "g.not_deducted, g.print_ledger, g.closed, g.date_closed, g.date_created, g.last_update, g.idusers FROM gl4 g LEFT JOIN gl3 g3 ON g.idgl3=g3.idgl3 "

    Private Sub SetGL4Commands(ByVal myAdapter As MySqlDataAdapter)
        SetTableCommands(myAdapter, "gl4", "idgl4", "idproject", "idgl3", "gl4_code", "gl4_name", "short_name", "trans_code", "debit", "account", "subsidiary",
                         "bank", "fines_rate", "fines_rate_after", "rebate", "not_deducted", "print_ledger", "closed", "date_closed", "date_created", "last_update", "idusers")
    End Sub

    ''' <summary>
    ''' The fourth-level (posting) accounts under a third-level account in a project. Select
    ''' parameters: @idgl3, @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_GL4() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(GL4_SELECT & "WHERE g.idgl3=@idgl3 AND g.idproject=@idproject ORDER BY g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idgl3", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        SetGL4Commands(myAdapter)
        Return myAdapter
    End Function

    ''' <summary>
    ''' Every posting account of a project. Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_GL4All() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(GL4_SELECT & "WHERE g.idproject=@idproject ORDER BY g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        SetGL4Commands(myAdapter)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The third-level accounts whose code level matches, for the summarized account selection.
    ''' Select parameters: @idproject (kept for the callers), @gl4_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_GLSelect_Summarized() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgl3, gl3_code_level, gl3_name, @idproject AS idproject FROM gl3 " & _
                                                   "WHERE (gl3_code_level LIKE @gl4_code OR gl3_name LIKE @gl4_code) ORDER BY gl3_code_level", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@gl4_code", MySqlDbType.VarChar).Value = "%"
        Return myAdapter
    End Function

    ' The accounts of a project that carry a flag: the columns the setup screen shows (selected)
    ' and those it edits (edited), saved back by idgl4.
    Private Function AccountFlagAdapter(ByVal where As String, ByVal selected As String, ByVal ParamArray edited() As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name, short_name, " & selected & " FROM gl4 " & _
                                                   "WHERE idproject=@idproject AND " & where & " ORDER BY gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE gl4 SET " & String.Join(", ", Array.ConvertAll(edited, Function(c) c & "=IFNULL(@" & c & ",DEFAULT(" & c & "))")) & " WHERE idgl4=@idgl4", myConn)
        AddSourceParameters(myAdapter.UpdateCommand, edited)
        AddSourceParameters(myAdapter.UpdateCommand, "idgl4")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The member accounts (credit side: savings, shares, deposits). Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSetup() As MySqlDataAdapter
        Return AccountFlagAdapter("subsidiary='1' AND account='1' AND debit='0'", "trans_code, account, subsidiary, print_ledger", "short_name", "trans_code", "account", "subsidiary", "print_ledger")
    End Function

    ''' <summary>
    ''' The member accounts on the debit side (receivables). Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSetup_Debit() As MySqlDataAdapter
        Return AccountFlagAdapter("subsidiary='1' AND account='1' AND debit='1'", "trans_code, account, subsidiary, print_ledger", "short_name", "trans_code", "account", "subsidiary", "print_ledger")
    End Function

    ''' <summary>
    ''' The member accounts that a client can be given (the screen ticks them in its own
    ''' unbound column). Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSetup_All() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT g.idgl4, g.gl4_code, g.gl4_name, g.short_name, g.subsidiary, g.account " & _
                                                   "FROM gl4 g WHERE g.idproject=@idproject AND g.subsidiary='1' AND g.account='1' ORDER BY g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The savings deposit accounts (gl4.savings). Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_SavingsSetup() As MySqlDataAdapter
        Return AccountFlagAdapter("savings='1'", "account, subsidiary, savings", "savings")
    End Function

    ''' <summary>
    ''' The share capital accounts (gl4.share). Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_ShareSetup() As MySqlDataAdapter
        Return AccountFlagAdapter("share='1'", "account, subsidiary, share", "share")
    End Function

    ''' <summary>
    ''' The time deposit accounts (gl4.timedep). Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_TimeDepSetup() As MySqlDataAdapter
        Return AccountFlagAdapter("timedep='1'", "account, subsidiary, timedep", "timedep")
    End Function

    ''' <summary>
    ''' The accounts members withdraw from (gl4.withdrawal) with their hold-out amount. Select
    ''' parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_WithdrawalSetup() As MySqlDataAdapter
        Return AccountFlagAdapter("withdrawal='1'", "account, subsidiary, withdrawal, hold_out_amount", "withdrawal", "hold_out_amount")
    End Function

    ''' <summary>
    ''' The loan accounts (subsidiary accounts that are not member accounts) with their interest,
    ''' service fee, fines and interest receivable accounts; the grid's service_fee columns show
    ''' service and service_dim. Select parameter: @idproject.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanSetup() As MySqlDataAdapter
        Return AccountFlagAdapter("subsidiary='1' AND account='0'", "trans_code, subsidiary, interest, interest_dim, interest_receivable, service, service_dim, fines, fines_rate, fines_rate_after", "short_name", "trans_code", "subsidiary", "interest", "interest_dim", "interest_receivable",
                                  "service", "service_dim", "fines", "fines_rate", "fines_rate_after")
    End Function

    '*********************************************************************
    '           Lookup tables of the setup screens
    '*********************************************************************

    ' A lookup table searched by the start of its name column (the screens pass "text%").
    Private Function LookupAdapter(ByVal table As String, ByVal key As String, ByVal name As String, ByVal ParamArray others() As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        Dim cols As New List(Of String)
        cols.Add(name)
        cols.AddRange(others)
        myAdapter.SelectCommand = New MySqlCommand("SELECT " & key & ", " & String.Join(", ", cols) & " FROM " & table & _
                                                   " WHERE " & name & " LIKE @" & name & " ORDER BY " & name, myConn)
        myAdapter.SelectCommand.Parameters.Add("@" & name, MySqlDbType.VarChar).Value = "%"
        SetTableCommands(myAdapter, table, key, cols.ToArray)
        Return myAdapter
    End Function

    ''' <summary>
    ''' Client branches. Select parameter: @client_branch (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_ClientBranch() As MySqlDataAdapter
        Return LookupAdapter("client_branch", "idclient_branch", "client_branch")
    End Function

    ''' <summary>
    ''' Client categories. Select parameter: @client_category (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_ClientCategory() As MySqlDataAdapter
        Return LookupAdapter("client_category", "idclient_category", "client_category")
    End Function

    ''' <summary>
    ''' Client types. Select parameter: @client_type (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_ClientType() As MySqlDataAdapter
        Return LookupAdapter("client_type", "idclient_type", "client_type", "idproject")
    End Function

    ''' <summary>
    ''' Ranks. Select parameter: @rank (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_Rank() As MySqlDataAdapter
        Return LookupAdapter("rank", "idrank", "rank", "closed", "date_closed", "date_entered", "idusers", "idproject")
    End Function

    ''' <summary>
    ''' The clusters of a group area. Select parameters: @idgroup_area, @cluster (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_Cluster() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idcluster, idgroup_area, cluster, closed, date_closed, date_entered, idusers, idproject FROM cluster " & _
                                                   "WHERE idgroup_area=@idgroup_area AND cluster LIKE @cluster ORDER BY cluster", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idgroup_area", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@cluster", MySqlDbType.VarChar).Value = "%"
        SetTableCommands(myAdapter, "cluster", "idcluster", "idgroup_area", "cluster", "closed", "date_closed", "date_entered", "idusers", "idproject")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The collectors of the current project.
    ''' </summary>
    Public Function CreateAdapterCommands_Collector() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idcollector, surname, firstname, CAST(NULL AS CHAR(50)) AS midname, closed, date_closed, date_entered, idusers, idproject FROM collector " & _
                                                   "WHERE idproject=@idproject ORDER BY surname, firstname", myConn)
        myAdapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        SetTableCommands(myAdapter, "collector", "idcollector", "surname", "firstname", "closed", "date_closed", "date_entered", "idusers", "idproject")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The banks whose name matches. Select parameter: @bankname (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_Bank() As MySqlDataAdapter
        Return LookupAdapter("bank", "idbank", "bankname", "closed", "date_closed", "date_entered", "idusers")
    End Function

    ''' <summary>
    ''' The branches of a bank whose name matches. Select parameters: @idbank, @branch (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_BankBranch() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idbank_branch, idbank, branch, check_type, clearing_days, closed, date_closed, date_entered, idusers FROM bank_branch " & _
                                                   "WHERE idbank=@idbank AND branch LIKE @branch ORDER BY branch", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idbank", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@branch", MySqlDbType.VarChar).Value = "%"
        SetTableCommands(myAdapter, "bank_branch", "idbank_branch", "idbank", "branch", "check_type", "clearing_days", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' Our banks (bank_our) of the current project whose name matches. Select parameter:
    ''' @bankname (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_BankCompany() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idbank_our, bankname, idgl4, closed, date_closed, date_entered, idusers FROM bank_our " & _
                                                   "WHERE idproject=@idproject AND bankname LIKE @bankname ORDER BY bankname", myConn)
        myAdapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        myAdapter.SelectCommand.Parameters.Add("@bankname", MySqlDbType.VarChar).Value = "%"
        SetTableCommands(myAdapter, "bank_our", "idbank_our", "bankname", "idgl4", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The modes of payment (daily, weekly, monthly, ...).
    ''' </summary>
    Public Function CreateAdapterCommands_SelectModePayment() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idmodepayment, modepayment FROM modepayment ORDER BY idmodepayment", myConn)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The menu options that switch optional menus on and off.
    ''' </summary>
    Public Function CreateAdapterCommands_MenuOptions() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idmenu_options, menu_name, description, accessibility FROM menu_options ORDER BY menu_name", myConn)
        SetTableCommands(myAdapter, "menu_options", "idmenu_options", "menu_name", "description", "accessibility")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The printing layouts of one kind of document. Select parameter: @doc_type.
    ''' </summary>
    Public Function CreateAdapterCommands_PrintingSetup() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idprinterset, doc_type, description, font, font_size, page1, page2, centerfold, starting_line, " & _
                                                   "top_margin, left_margin, bottom_margin, right_margin, design FROM printerset WHERE doc_type=@doc_type ORDER BY description", myConn)
        myAdapter.SelectCommand.Parameters.Add("@doc_type", MySqlDbType.VarChar)
        SetTableCommands(myAdapter, "printerset", "idprinterset", "doc_type", "description", "font", "font_size", "page1", "page2", "centerfold", "starting_line",
                         "top_margin", "left_margin", "bottom_margin", "right_margin", "design")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The projects with the user who entered each.
    ''' </summary>
    Public Function CreateAdapterCommands_Project() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT p.idproject, p.project_name, p.initial_mode, p.forward_balance_date, p.forward_lock, p.closed, p.date_closed, " & _
                                                   "p.date_entered, p.idusers, u.user_name FROM project p LEFT JOIN users u ON p.idusers=u.idusers ORDER BY p.idproject", myConn)
        SetTableCommands(myAdapter, "project", "idproject", "project_name", "initial_mode", "forward_balance_date", "forward_lock", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The accounts each project uses for cash on hand, cash withdrawal and the admin fee.
    ''' </summary>
    Public Function CreateAdapterCommands_Project_Var() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idproject_var, idproject, admin_fee, cash_on_hand, cash_withdrawal FROM project_var ORDER BY idproject", myConn)
        SetTableCommands(myAdapter, "project_var", "idproject_var", "idproject", "admin_fee", "cash_on_hand", "cash_withdrawal")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The fiscal years.
    ''' </summary>
    Public Function CreateAdapterCommands_Fiscal_Year() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idfiscal_year, fiscal_year, closed, date_entered, idusers FROM fiscal_year ORDER BY idfiscal_year", myConn)
        SetTableCommands(myAdapter, "fiscal_year", "idfiscal_year", "fiscal_year", "closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The months of a fiscal year with their first and last day. Select parameter: @idfiscal_year.
    ''' </summary>
    Public Function CreateAdapterCommands_Fiscal_Month() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idfiscal_month, idfiscal_year, fiscal_month, month_beg, month_end, closed, date_entered, idusers FROM fiscal_month " & _
                                                   "WHERE idfiscal_year=@idfiscal_year ORDER BY month_beg", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idfiscal_year", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "fiscal_month", "idfiscal_month", "idfiscal_year", "fiscal_month", "month_beg", "month_end", "closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The kinds of loan charges (loan products) of a loan account. Select parameter: @idgl4.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanCharges_Type() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT t.idloan_charges_type, t.idgl4, g.gl4_code, t.loan_charges_type, t.loan_type, t.interest_rate, t.interest_type, t.terms, " & _
                                                   "t.terms_type, t.service_rate, t.interest_add_on, t.service_add_on, t.service_amount, t.special_loan, t.range_from, t.range_to, " & _
                                                   "t.closed, t.date_closed, t.date_entered, t.idusers FROM loan_charges_type t LEFT JOIN gl4 g ON t.idgl4=g.idgl4 " & _
                                                   "WHERE t.idgl4=@idgl4 ORDER BY t.loan_charges_type", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "loan_charges_type", "idloan_charges_type", "idgl4", "loan_charges_type", "loan_type", "interest_rate", "interest_type", "terms",
                         "terms_type", "service_rate", "interest_add_on", "service_add_on", "service_amount", "special_loan", "range_from", "range_to",
                         "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The charges deducted from the loans of a kind, with their accounts. Select parameter:
    ''' @idloan_charges_type.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanCharges() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT c.idloan_charges, c.idloan_charges_type, c.idgl4, g.gl4_code, g.gl4_name, c.amount, c.percent, c.percentage, " & _
                                                   "c.interest_rate, c.days_divisor, c.debit, c.net_proceed, c.flag, c.closed, c.date_closed, c.date_entered, c.idusers " & _
                                                   "FROM loan_charges c LEFT JOIN gl4 g ON c.idgl4=g.idgl4 WHERE c.idloan_charges_type=@idloan_charges_type ORDER BY c.idloan_charges", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan_charges_type", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "loan_charges", "idloan_charges", "idloan_charges_type", "idgl4", "amount", "percent", "percentage", "interest_rate",
                         "days_divisor", "debit", "net_proceed", "flag", "closed", "date_closed", "date_entered", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The explanation of one detail line. Select parameter: @idtrandet.
    ''' </summary>
    Public Function CreateAdapterCommands_Item_Explanation() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idtrandet_explanation, idtrandet, explanation FROM trandet_explanation WHERE idtrandet=@idtrandet", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idtrandet", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "trandet_explanation", "idtrandet_explanation", "idtrandet", "explanation")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Events: positions, precincts, voters, ballots
    '*********************************************************************

    ''' <summary>
    ''' The positions candidates run for.
    ''' </summary>
    Public Function CreateAdapterCommands_CandidatePosition() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents_candidate_position, candidate_position FROM events_candidate_position ORDER BY idevents_candidate_position", myConn)
        SetTableCommands(myAdapter, "events_candidate_position", "idevents_candidate_position", "candidate_position")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The precincts.
    ''' </summary>
    Public Function CreateAdapterCommands_Precinct() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents_precinct, precinct FROM events_precinct ORDER BY precinct", myConn)
        SetTableCommands(myAdapter, "events_precinct", "idevents_precinct", "precinct")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The members registered at events (attendance) whose code or name matches, with their
    ''' precinct. Select parameter: @client_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_VotersSelect() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT ea.idevents_attendance, c.client_code, c.account_name, p.precinct FROM events_attendance ea " & _
                                                   "LEFT JOIN client c ON ea.idclient=c.idclient LEFT JOIN events_precinct p ON ea.idevents_precinct=p.idevents_precinct " & _
                                                   "WHERE (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) ORDER BY c.account_name", myConn)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar).Value = "%"
        Return myAdapter
    End Function

    ''' <summary>
    ''' A ballot (events_ballot). Select parameter: @idevents_ballot.
    ''' </summary>
    Public Function CreateAdapterCommands_Events_Ballot() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idevents_ballot, idevents, idevents_attendance, iddoc_num FROM events_ballot WHERE idevents_ballot=@idevents_ballot", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "events_ballot", "idevents_ballot", "idevents", "idevents_attendance", "iddoc_num")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The candidate lines of a ballot with the vote on each. Select parameter: @idevents_ballot.
    ''' </summary>
    Public Function CreateAdapterCommands_Events_Ballot_Details() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idballot_details, idevents_ballot, idevents_election_candidates, vote FROM events_ballot_details WHERE idevents_ballot=@idevents_ballot", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idevents_ballot", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "events_ballot_details", "idballot_details", "idevents_ballot", "idevents_election_candidates", "vote")
        Return myAdapter
    End Function

    '*********************************************************************
    '           Selection lists of accounts, clients and loans
    '*********************************************************************

    Private Const ACCOUNT_SELECT As String = "SELECT a.idaccount_register, a.idproject, a.iddoc_num, d.doc_num, a.doc_date, a.idclient, c.client_code, c.account_name, " & _
                                             "a.idgl4, g.gl4_code, IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, " & _
                                             "a.idusers, a.sched_payment, a.idmodepayment, a.closed, a.posted FROM account_register a " & _
                                             "LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN gl4 g ON a.idgl4=g.idgl4 "

    ''' <summary>
    ''' The open accounts of the clients whose code or name matches. Select parameters:
    ''' @idproject, @client_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSelect() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(ACCOUNT_SELECT & "WHERE a.idproject=@idproject AND a.closed='0' " & _
                                                   "AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) ORDER BY c.account_name, g.gl4_code", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    ''' <summary>
    ''' One account, whose scheduled payment the billing screen edits. Select parameter:
    ''' @idaccount_register.
    ''' </summary>
    Public Function CreateAdapterCommands_AccountSelect_BillingEdit() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(ACCOUNT_SELECT & "WHERE a.idaccount_register=@idaccount_register", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idaccount_register", MySqlDbType.Int32)
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE account_register SET sched_payment=IFNULL(@sched_payment,DEFAULT(sched_payment)) WHERE idaccount_register=@idaccount_register", myConn)
        AddSourceParameters(myAdapter.UpdateCommand, "sched_payment", "idaccount_register")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The clients of a category in the current project, highest client code first (the next
    ''' code follows the first row). Select parameters: @idproject, @idclient_category,
    ''' @client_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_ClientSelectLastNumber() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT idclient, client_code, account_name FROM client WHERE idproject=@idproject AND idclient_category=@idclient_category " & _
                                                   "AND client_code LIKE @client_code ORDER BY client_code DESC", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idclient_category", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    Private Const LOAN_SELECT As String = "SELECT l.idloan, l.idproject, l.iddoc_num, d.doc_num, l.doc_date, l.idclient, c.client_code, c.account_name, l.idgl4, g.gl4_code, " & _
                                          "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, l.loan_amount, l.principal, l.interest, " & _
                                          "l.service_fee, l.amortization, l.date_granted, l.maturity, l.interest_rate, l.diminishing, l.declining, l.addon, l.service_amortize, " & _
                                          "l.released, l.posted, l.cancelled, l.closed FROM loan l LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                                          "LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                                          "WHERE l.idproject=@idproject AND l.posted='1' AND l.released='1' AND l.cancelled='0' AND l.closed='0' "

    ''' <summary>
    ''' The released, open loans of the clients whose code or name matches. Select parameters:
    ''' @idproject, @client_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(LOAN_SELECT & "AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) " & _
                                                   "ORDER BY c.account_name, l.date_granted", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The released, open loans of one client (billing). Select parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased_Billing() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(LOAN_SELECT & "AND l.idclient=@idclient ORDER BY l.date_granted", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The released, open loans of one client that a new loan's proceeds can pay off. Select
    ''' parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased_NetProceed() As MySqlDataAdapter
        Return CreateAdapterCommands_LoanPostedReleased_Billing()
    End Function

    ''' <summary>
    ''' The released, open housing loans (the given loan account) of the clients whose code or
    ''' name matches. Select parameters: @idproject, @client_code (pattern).
    ''' </summary>
    Public Function CreateAdapterCommands_LoanPostedReleased_Housing(ByVal idgl4_housing As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand(LOAN_SELECT & "AND l.idgl4=@idgl4 AND (c.client_code LIKE @client_code OR c.account_name LIKE @client_code) " & _
                                                   "ORDER BY c.account_name, l.date_granted", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySqlDbType.VarChar)
        myAdapter.SelectCommand.Parameters.AddWithValue("@idgl4", idgl4_housing & "")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The loans a client co-makes (comaker), with the borrower, the loan number and the amount
    ''' pledged. Select parameter: @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Client_Comaker() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT cm.idcomaker, cm.idloan, l.idproject, d.doc_num, l.doc_date, l.idclient, c.client_code, c.account_name, cm.idgl4, " & _
                                                   "IF((isnull(g.short_name) or g.short_name=''),g.gl4_name,g.short_name) as gl4_name, cm.idaccount_register, cm.amount " & _
                                                   "FROM comaker cm JOIN loan l ON cm.idloan=l.idloan LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                                                   "LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                                                   "WHERE cm.idclient=@idclient AND l.cancelled='0' ORDER BY l.doc_date", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The check voucher headers of a batch (tran of the check voucher type). Select
    ''' parameters: @idproject, @iddoc_type.
    ''' </summary>
    Public Function CreateAdapterCommands_TranBatch() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT t.idtran, t.idproject, t.iddoc_type, t.iddoc_num, d.doc_num, t.doc_date, t.posted, t.cancelled, t.idusers " & _
                                                   "FROM tran t LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE t.idproject=@idproject AND t.iddoc_type=@iddoc_type " & _
                                                   "AND t.posted='0' AND t.cancelled='0' ORDER BY d.doc_num", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int32)
        SetTableCommands(myAdapter, "tran", "idtran", "idproject", "iddoc_type", "iddoc_num", "doc_date", "posted", "cancelled", "idusers")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The detail lines of a batch voucher (as CreateAdapterCommands_TranDet). Select parameter:
    ''' @idtran.
    ''' </summary>
    Public Function CreateAdapterCommands_TranDetBatch() As MySqlDataAdapter
        Return CreateAdapterCommands_TranDet()
    End Function

    ''' <summary>
    ''' A member's open loans for the first verification screen (as
    ''' CreateAdapterCommands_Verification_Loans). Select parameters: @idproject, @idclient.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_Loans_New() As MySqlDataAdapter
        Return VerificationLoansAdapter("0")
    End Function

    ''' <summary>
    ''' The movements of an open loan, one row per document: principal debits and credits, and
    ''' the interest and service fee paid with them. Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        myAdapter.SelectCommand = New MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(td.idgl4=@principal_id,td.debit,0)) as debit, " & _
                                                   "sum(if(td.idgl4=@principal_id,td.credit,0)) as credit, sum(if(td.idgl4=@interest_id,td.credit-td.debit,0)) as interest, " & _
                                                   "sum(if(td.idgl4=@service_id,td.credit-td.debit,0)) as service, td.check_in FROM trandet td " & _
                                                   "LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran " & _
                                                   "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                                   "WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) " & _
                                                   "GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySqlDbType.Int32)
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        Return myAdapter
    End Function

    ''' <summary>
    ''' The posted lines of a paid loan on its principal, interest and service fee accounts, one
    ''' row per line, in document order. Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter
        Dim myAdapter As MySqlDataAdapter = CreateAdapterCommands_Verification_LoansDetailsEdit(principal_id, interest_id, service_id)
        myAdapter.SelectCommand.CommandText = myAdapter.SelectCommand.CommandText.Replace("ORDER BY t.doc_date,td.idtrandet", "ORDER BY t.doc_date,t.idtran")
        Return myAdapter
    End Function

    ''' <summary>
    ''' The loan ledger of the balance editor: the posted lines of a loan on its principal,
    ''' interest and service fee accounts. Select parameter: @idloan.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoansDetails2(ByVal principal_id As String, ByVal interest_id As String, ByVal service_id As String) As MySqlDataAdapter
        Return CreateAdapterCommands_Verification_LoansDetailsEdit(principal_id, interest_id, service_id)
    End Function

    ''' <summary>
    ''' Puts [, ], * and % of a search text in brackets, so a LIKE filter of a BindingSource or
    ''' DataView matches them as plain text: "50%" becomes "50[%]". Quotes are left as they are.
    ''' </summary>
    Public Function EscapeLikeValue(ByVal value As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(value, "[\[\]\*%]", "[$0]")
    End Function

    ''' <summary>
    ''' Sends a table's changes; if that fails, the rows deleted in it are put back before the error
    ''' goes on to the caller, so a row whose delete was refused stays listed.
    ''' </summary>
    Public Sub UpdatePuttingBackFailedDeletes(ByVal adapter As MySqlDataAdapter, ByVal table As DataTable)
        Try
            adapter.Update(table)
        Catch
            For Each deletedRow As DataRow In table.Select("", "", DataViewRowState.Deleted)
                deletedRow.RejectChanges()
            Next
            Throw
        End Try
    End Sub

End Module
