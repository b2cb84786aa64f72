''' <summary>
''' Tools and Database menus: the blank database, the Database Update routines, Transaction Check,
''' the Unposted licence, Backup/Restore, Import To Transaction and Data Extractor. Each test makes
''' its own rows (codes with a unique suffix) in the database the program made.
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' Adds a document number for the current project under the document type whose description
    ''' matches, marked not yet used (used=0), and returns its id as text. Because it inserts
    ''' through INSERT ... SELECT, a description with no doc_type row inserts nothing, and the
    ''' lookup that follows then finds no row.
    ''' </summary>
    Private Shared Function NewDocNum(ByVal description As String) As String
        Dim doc As String = Unique("D")
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) " & _
             "SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description=@p2", ProjectID, doc, description)
        Return CStr(Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num=@p0", doc))
    End Function

    ''' <summary>
    ''' Adds a general-ledger account with idgl3 0, the code doubling as short_name, and the account
    ''' and subsidiary flags set to 1. The id is read back by gl4_code, so each caller passes a code
    ''' no other row has.
    ''' </summary>
    Private Shared Function NewAccount(ByVal code As String, ByVal name As String) As String
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, short_name, account, subsidiary) VALUES (@p0,0,@p1,@p2,@p1,1,1)", ProjectID, code, name)
        Return CStr(Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code))
    End Function

    <Theory>
    <InlineData("BackupDataToolStripMenuItem_Click", "Backup Data")>
    <InlineData("UnpostedTransactionToolStripMenuItem_Click", "Transaction Check - Unposted")>
    <InlineData("ImportToTransaction2ToolStripMenuItem_Click", "Import to Transaction 2")>
    <InlineData("DataAnalysisToolStripMenuItem_Click", "Data Extractor")>
    <InlineData("RetrieveDataToolStripMenuItem_Click", "Client Migration")>
    <InlineData("UpdateMembersToolStripMenuItem_Click", "Client Birthday Update")>
    <InlineData("EditReportToolStripMenuItem_Click", "Edit Report")>
    <InlineData("Report1ToolStripMenuItem_Click", "Loan Report 1")>
    <InlineData("UserLogListToolStripMenuItem_Click", "User Log List")>
    Public Sub ToolsMenuItemOpensItsScreenOnce(ByVal handler As String, ByVal caption As String)
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, handler)
        Raise(main, handler)
        ' Lets pending window messages run, so any child the clicks created is in MdiChildren
        ' before the count.
        Application.DoEvents()
        Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = caption))
        ' Closes the screen so later tests that look for this caption do not find it already open.
        main.MdiChildren.First(Function(c) c.Text = caption).Close()
    End Sub

    <Fact>
    Public Sub BlankDatabaseHasWhatTheStartReads()
        EnsureAdmin()
        Assert.True(CInt(Scalar("SELECT count(*) FROM project")) >= 1)
        ' The pw setting must be present and empty in a fresh database.
        Assert.Equal("", CStr(Scalar("SELECT variable_values FROM sys_variable WHERE variable_name='pw'")))
        Assert.True(GetDocTypeID("CASH COLLECTION") <> "")
        Assert.Equal(1L, CLng(Scalar("SELECT count(*) FROM users WHERE user_login='admin' AND admin=1 AND closed=0 AND blocked=0")))
        ' Exactly one accessible row for the housing loan application menu, not zero and not a
        ' duplicate.
        Assert.True(CInt(Scalar("SELECT count(*) FROM menu_options WHERE menu_name='Loan Application - Housing' AND accessibility=1")) = 1)
        ' A fresh install: no licence row until the program registers this computer, and no key.
        Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM installation WHERE activation<>''")))
        Assert.True(System.IO.File.Exists(BlankDatabasePath()))
    End Sub

    <Fact>
    Public Sub DatabaseUpdatesRunTwiceOnTheBlankDatabase()
        EnsureAdmin()
        ' Messages is locked while it is cleared, and the count below reads only what these
        ' updates add.
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        ' Each update runs twice, so the second pass meets tables, columns and procedures the
        ' first pass already made.
        For i As Integer = 1 To 2
            DB_Update_Version4153()
            DB_Update_Version4153_TermsType()
            DB_Update_Version4155_SavingsTime()
            DB_Update_Version4156_PrinterMargin()
            DB_Update_Version4159_AdjustAmort()
            DB_Update_Version4160_DaysDivisor()
            DB_Update_Version4160_ClientMigration()
            DB_Update_Version4168_Dividend()
            DB_Update_Version4169_DividendStoredProcedure()
            DB_Update_Version4390_CancelledCheck()
            DB_Update_Version4344_PurchaseJournal()
        Next
        Dim text As String = MessagesText()
        ' Eleven updates run twice give 22 calls, so every call must report success, including the
        ' reruns on objects that already exist.
        Assert.Equal(22, System.Text.RegularExpressions.Regex.Matches(text, "Update successful").Count)
        Assert.True(ModuleDatabaseUpdates.CheckIfExists_Column("loan_charges_type", "terms_type"))
        Assert.True(ModuleDatabaseUpdates.CheckIfExists_Procedure("proc_dividend"))
        ' A count of exactly 1 shows the rerun of the purchase journal update did not add a second
        ' document type.
        Assert.Equal(1L, CLng(Scalar("SELECT count(*) FROM doc_type WHERE description='PURCHASE JOURNAL'")))
    End Sub

    <Fact>
    Public Sub AnUpdateThatFailsPutsBackTheSessionChecks()
        EnsureAdmin()
        ' Tools > Create Image Table fails on its second run, with the table there.
        Dim main As MDIParent1 = MainWindow()
        ' The first click creates the image table, and the second fails because the table is
        ' already there.
        Raise(main, "CreateImageTableToolStripMenuItem_Click")
        Raise(main, "CreateImageTableToolStripMenuItem_Click")
        ' Adding 0 turns each session variable into a number, so with both checks on the concat
        ' reads "1 1". This is read after the failed run to show the checks were switched back on.
        Assert.Equal("1 1", CStr(Scalar("SELECT concat(@@FOREIGN_KEY_CHECKS+0, ' ', @@UNIQUE_CHECKS+0)")))
        ' The blank database has these tables and columns already, so each update fails.
        Dim updates As Action() = {AddressOf DB_Update_Version4187_Events, AddressOf DB_Update_Version4302_ItemExplanation, _
                                   AddressOf DB_Update_Version4361_HeadAccount, AddressOf DB_Update_Version5000_AddUserEmail, _
                                   AddressOf DB_Update_Version4800_IRColumn, AddressOf DB_Update_Version4800_Add_Project_Collector, _
                                   AddressOf DB_Update_Version4176_DamayanMember}
        ' Each update is run on its own, and the check settings are read right after it.
        For Each update As Action In updates
            update()
            ' The method name is put on both sides, so a failure message shows which update left a
            ' check switched off.
            Assert.Equal(update.Method.Name & " 1 1", update.Method.Name & " " & CStr(Scalar("SELECT concat(@@FOREIGN_KEY_CHECKS+0, ' ', @@UNIQUE_CHECKS+0)")))
        Next
    End Sub

    <Fact>
    Public Sub AnUpdateOnAMissingColumnAddsItFromTheBlankSchema()
        EnsureAdmin()
        ' Dropping the column first means the update must add it again, not just find it.
        Exec("ALTER TABLE gl4 DROP COLUMN print_ledger")
        Assert.False(ModuleDatabaseUpdates.CheckIfExists_Column("gl4", "print_ledger"))
        DB_Update_Version4375_LedgerPrintingTag()
        Assert.True(ModuleDatabaseUpdates.CheckIfExists_Column("gl4", "print_ledger"))
        ' The added column must have the tinyint type, not only the name.
        Assert.Equal("tinyint", CStr(Scalar("SELECT DATA_TYPE FROM information_schema.COLUMNS WHERE TABLE_SCHEMA='pellebexdb' AND TABLE_NAME='gl4' AND COLUMN_NAME='print_ledger'")))
        ' Here the whole table is dropped, so the update has to rebuild both the table and its
        ' Index_tran index.
        Exec("DROP TABLE tran_billing_para")
        DB_Update_Version4350_CollectionListParameters()
        Assert.True(ModuleDatabaseUpdates.CheckIfExists_Table("tran_billing_para"))
        Assert.True(ModuleDatabaseUpdates.CheckIfExists_Index("tran_billing_para", "Index_tran"))
    End Sub

    <Fact>
    Public Sub DividendProceduresAnswerAsTheCallersRead()
        EnsureAdmin()
        ' Builds one share account for a client from scratch: an account, a closed client, a
        ' register linking the two, a posted transaction of doc type 4 dated 2026-01-15, and one
        ' detail crediting 150.25 that is tied to the register.
        Dim code As String = Unique("S")
        Dim idgl4 As String = NewAccount(code, "SHARE " & code)
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,1)", ProjectID, code, "SHARE " & code)
        Dim idclient As String = CStr(Scalar("SELECT idclient FROM client WHERE client_code=@p0", code))
        Exec("INSERT INTO account_register (idproject, idgl4, idclient) VALUES (@p0,@p1,@p2)", ProjectID, idgl4, idclient)
        Dim idar As String = CStr(Scalar("SELECT idaccount_register FROM account_register WHERE idclient=@p0", idclient))
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled) VALUES (@p0, 4, '2026-01-15', 1, 0)", ProjectID)
        ' The transaction's id is taken as the highest idtran, read just after the insert.
        Dim idtran As String = CStr(Scalar("SELECT max(idtran) FROM tran"))
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,0,150.25)", idtran, idgl4, idclient)
        ' The detail id is likewise taken as the highest idtrandet, linking the detail just added
        ' to the register.
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT max(idtrandet) FROM trandet), @p0)", idar)

        ' The procedure returns the balance through an output parameter. With 2026-01-31 as the
        ' end date, the 150.25 credit on 2026-01-15 is included. With 2025-12-31 it falls after
        ' the end date and the balance is 0.
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand("proc_account_balance", myConn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@idaccount_register", idar)
            cmd.Parameters.AddWithValue("@idgl4", idgl4)
            cmd.Parameters.AddWithValue("@dEnddate", "2026-01-31")
            cmd.Parameters.Add("@account_balance", MySql.Data.MySqlClient.MySqlDbType.Double)
            cmd.Parameters("@account_balance").Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            ' The third argument compares to 2 decimal places.
            Assert.Equal(150.25, CDbl(cmd.Parameters("@account_balance").Value), 2)
            ' The same command is run again with only the end date changed, and the output
            ' parameter is read afresh.
            cmd.Parameters("@dEnddate").Value = "2025-12-31"
            cmd.ExecuteNonQuery()
            Assert.Equal(0.0, CDbl(cmd.Parameters("@account_balance").Value), 2)
        End Using
        ' The sort clause goes to proc_dividend as text. The new account has one register, so one
        ' row comes back carrying that client's code and register id.
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand("proc_dividend", myConn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@PROJECT", ProjectID)
            cmd.Parameters.AddWithValue("@IDGL4", idgl4)
            cmd.Parameters.AddWithValue("@SORT_BY", "ORDER BY c.account_name")
            Dim dt As New DataTable
            Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(code, CStr(dt.Rows(0)("client_code")))
            Assert.Equal(idar, CStr(dt.Rows(0)("idaccount_register")))
        End Using
    End Sub

    <Fact>
    Public Sub TransactionCheckShowsTheUnbalancedDate()
        EnsureAdmin()
        ' The transaction carries a document number from a new journal voucher, and its two
        ' details on one new account post a 100 debit against a 90 credit on 2026-02-03, leaving
        ' that date 10 out of balance.
        Dim code As String = Unique("C")
        Dim idgl4 As String = NewAccount(code, "CHECK " & code)
        Dim iddoc As String = NewDocNum("JOURNAL VOUCHER")
        Exec("INSERT INTO tran (idproject, iddoc_type, iddoc_num, doc_date, posted, cancelled) VALUES (@p0, 4, @p1, '2026-02-03', 1, 0)", ProjectID, iddoc)
        Dim idtran As String = CStr(Scalar("SELECT max(idtran) FROM tran"))
        Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES (@p0,@p1,100,0),(@p0,@p1,0,90)", idtran, idgl4)

        Using f As New frmTransactionCheck
            ' The Shown handler runs before Refresh, as it would when the form opens.
            Raise(f, "BasicForm_Shown")
            Raise(f, "ButtonRefresh_Click")
            Dim bs As BindingSource = CType(f.DataGridViewDailyTran.DataSource, BindingSource)
            Dim found As DataRowView = bs.Cast(Of DataRowView)() _
                .FirstOrDefault(Function(r) CDate(r("doc_date")) = #2/3/2026#)
            Assert.NotNull(found)
            Assert.True(CDec(found("difference")) >= 10D)
            ' Ticking the box filters the same BindingSource in place. The 2026-02-03 row keeps it
            ' non-empty, and every row left must have a nonzero difference.
            f.CheckBoxUnbalancedonly.Checked = True
            Assert.True(bs.Count >= 1)
            Assert.True(bs.Cast(Of DataRowView)().All(Function(r) CDec(r("difference")) <> 0D))
        End Using
    End Sub

    <Fact>
    Public Sub UnpostedLicenceRefusesAKeyAndKeepsTheSetting()
        EnsureAdmin()
        ' Clears the stored key first, so the check starts out false.
        SetVariableValues("licensekey_unposted", "")
        Assert.False(Check_License_Key_UnpostedTransaction())
        Using f As New frmLicensekeyUnpostedTransaction
            ' An arbitrary key is typed, and the non-public Activate handler is called through
            ' reflection with the form as sender.
            f.TextBoxLicenseKey.Text = "ABCDEF0123456789"
            GetType(frmLicensekeyWithdrawalHoldOut).GetMethod("ButtonActivate_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                .Invoke(f, New Object() {f, EventArgs.Empty})
            ' A refused key must not close the dialog with OK.
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
        End Using
        ' After the refusal the stored setting is still empty, and the check is still false.
        Assert.Equal("", GetVariableValues("licensekey_unposted"))
        Assert.False(Check_License_Key_UnpostedTransaction())
    End Sub

    <Fact>
    Public Sub BackupRestoresToTheSameRows()
        EnsureAdmin()
        ' A new folder under the temp path, so the one backup file can be found by pattern.
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Unique("bk"))
        Dim marker As String = Unique("M")
        ' The marker value in the tin setting lets the restore be checked against what the backup
        ' held.
        SetVariableValues("tin", marker)
        Using f As New frmBackupData
            f.TextBoxBackupLocation.Text = dir
            Raise(f, "ButtonBackup_Click")
        End Using
        Dim files() As String = System.IO.Directory.GetFiles(dir, "data_*.zip")
        Assert.Single(files)
        ' The archive must be more than 1000 bytes, so an empty or near-empty zip fails the test.
        Assert.True(New System.IO.FileInfo(files(0)).Length > 1000)

        ' Changes the setting and deletes the Events menu row after the backup. The restore must
        ' bring back both, and it must also leave the proc_check_tran_exist procedure in place.
        SetVariableValues("tin", "CHANGED")
        Exec("DELETE FROM menu_options WHERE menu_name='Events'")
        Assert.True(RestoreBackupData(files(0)))
        Assert.Equal(marker, GetVariableValues("tin"))
        Assert.Equal(1L, CLng(Scalar("SELECT count(*) FROM menu_options WHERE menu_name='Events'")))
        Assert.True(ModuleDatabaseUpdates.CheckIfExists_Procedure("proc_check_tran_exist"))
    End Sub

    <Fact>
    Public Sub BackupWithAnEmptyPortSettingDumpsOnTheDefaultPort()
        EnsureAdmin()
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Unique("bk"))
        ' The port setting is saved and blanked, then put back in Finally, so later tests keep the
        ' real port even if the backup throws.
        Dim port As String = PririBex.My.MySettings.Default.PortNumber
        PririBex.My.MySettings.Default.PortNumber = ""
        Try
            Using f As New frmBackupData
                f.TextBoxBackupLocation.Text = dir
                ' Ticks the no-pictures option for this backup.
                f.CheckBoxNoPictures.Checked = True
                Raise(f, "ButtonBackup_Click")
            End Using
        Finally
            PririBex.My.MySettings.Default.PortNumber = port
        End Try
        ' One archive of over 1000 bytes shows the dump still ran with no port set.
        Dim files() As String = System.IO.Directory.GetFiles(dir, "data_*.zip")
        Assert.Single(files)
        Assert.True(New System.IO.FileInfo(files(0)).Length > 1000)
    End Sub

    ''' <summary>
    ''' A backup whose mysqldump cannot reach the server (a port nothing listens on) is not
    ''' reported done.
    ''' </summary>
    <Fact>
    Public Sub BackupWhoseDumpFailsIsNotReportedDone()
        EnsureAdmin()
        Dim port As String = PririBex.My.MySettings.Default.PortNumber
        ' Port 1 is set, and it is put back in Finally as above.
        PririBex.My.MySettings.Default.PortNumber = "1"
        Try
            Using f As New frmBackupData
                f.TextBoxBackupLocation.Text = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Unique("bk"))
                Raise(f, "ButtonBackup_Click")
                ' The status label must show the failure text, not a success message.
                Assert.Equal("Backup failed.", f.lblStatus.Text)
            End Using
        Finally
            PririBex.My.MySettings.Default.PortNumber = port
        End Try
    End Sub

    <Fact>
    Public Sub RestoreOfAMissingFileFails()
        EnsureAdmin()
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        ' A path that does not exist must make the restore return False and put "Restore failed"
        ' in the messages.
        Assert.False(RestoreBackupData(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "no-such-backup.zip")))
        Assert.Contains("Restore failed", MessagesText())
    End Sub

    <Fact>
    Public Sub ImportToTransactionPostsOneBalancedDocument()
        EnsureAdmin()
        Dim code As String = Unique("I")
        ' A savings account is credited and a cash account takes the other side.
        Dim idgl4 As String = NewAccount(code, "SAVINGS " & code)
        Dim idcash As String = NewAccount(code & "C", "CASH " & code)
        ' The suffixes make three codes: A and B are clients that exist, and N is one that does
        ' not. Only A gets a register on the savings account.
        Dim c1 As String = code & "A", c2 As String = code & "B", c3 As String = code & "N"
        Exec("INSERT INTO client (idproject, client_code, account_name) VALUES (@p0,@p1,'DELA CRUZ, JUAN P'),(@p0,@p2,'SANTOS, ANA')", ProjectID, c1, c2)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient) SELECT @p0, @p1, idclient FROM client WHERE client_code=@p2", ProjectID, idgl4, c1)
        Dim iddoc As String = NewDocNum("JOURNAL VOUCHER")
        ' These settings place the client code in column 1, the name in column 2 and the amount in
        ' column 3 of the file.
        SetVariableValues("import_client_code", "1")
        SetVariableValues("import_account_name", "2")
        SetVariableValues("import_amount", "3")
        Dim file As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), code & ".csv")
        ' The names are quoted because they contain commas. The header row is not counted, so
        ' three data rows are read.
        System.IO.File.WriteAllText(file, "CODE,NAME,AMOUNT" & vbLf & c1 & ",""DELA CRUZ, JUAN P"",100.50" & vbLf & _
                                          c2 & ",""SANTOS, ANA"",50" & vbLf & c3 & ",""REYES, MARK L"",25" & vbLf)

        Using f As New frmImportToTransaction2
            Raise(f, "frmImportToTransaction2_Load")
            f.cboAccountRegister.SelectedValue = CUInt(idgl4)
            f.cboInterestExpense.SelectedValue = CUInt(idcash)
            Assert.Equal(3, f.ImportFile(file))
            ' The total is 100.50 + 50 + 25 = 175.5, shown with two decimals.
            Assert.Equal(FormatNumber(175.5, 2), f.TextBoxTotalAmount.Text)
            ' Only the N code is listed as not found.
            Assert.Equal(1, CType(f.DataGridViewNotFound.DataSource, BindingSource).Count)
            f.SetDocument(iddoc, "")

            ' A client not found stops the posting unless Create Account is checked.
            f.CheckBoxCreateAccount.Checked = False
            ' With Create Account unticked, the unknown client stops the posting: no id comes back
            ' and a "not found" message is shown.
            Assert.Equal("", f.PostImport())
            Assert.Contains("not found", MessagesText())

            f.CheckBoxCreateAccount.Checked = True
            ' Once ticked, the same import posts and returns the new transaction id.
            Dim idtran As String = f.PostImport()
            Assert.NotEqual("", idtran)
            ' Debits minus credits is 0, so the document balances.
            Assert.Equal(0D, CDec(Scalar("SELECT sum(debit)-sum(credit) FROM trandet WHERE idtran=@p0", idtran)))
            ' The savings account takes the full 175.5 as credit.
            Assert.Equal(175.5D, CDec(Scalar("SELECT sum(credit) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, idgl4)))
            ' Three register links, one per imported line, including the clients that had no
            ' savings register before.
            Assert.Equal(3L, CLng(Scalar("SELECT count(*) FROM trandet_account ta JOIN trandet td ON td.idtrandet=ta.idtrandet WHERE td.idtran=@p0", idtran)))
            ' The new client's last name is the part of "REYES, MARK L" before the comma.
            Assert.Equal("REYES", CStr(Scalar("SELECT lastname FROM client WHERE client_code=@p0", c3)))
            ' Posting marks the chosen document number as used.
            Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", iddoc)))
        End Using
    End Sub

    <Fact>
    Public Sub DataExtractorShowsTheRowsOfItsQuery()
        EnsureAdmin()
        ' The messages are cleared so each Contains below checks only what this test's queries
        ' add.
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        Using f As New frmDataExtractor
            ' Settings, users and licences stay out of the extractor's reach.
            f.TextBox1.Text = "SELECT variable_values FROM sys_variable"
            Raise(f, "ButtonShowData_Click")
            Assert.Contains("Data retrieval FAILED", MessagesText())

            ' A query on doc_type is allowed and returns the single CASH COLLECTION row.
            f.TextBox1.Text = "SELECT doc_type FROM doc_type WHERE description='CASH COLLECTION'"
            Raise(f, "ButtonShowData_Click")
            Assert.Contains("Data retrieval successful", MessagesText())
            Dim source As Object = f.DataGridView1.DataSource
            ' The grid may be bound through a BindingSource or directly, so rows are counted
            ' either way. The new-row placeholder is left out of the count.
            If TypeOf source Is BindingSource Then
                Assert.Equal(1, CType(source, BindingSource).Count)
            Else
                Assert.Equal(1, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            End If
        End Using
    End Sub

    <Fact>
    Public Sub DataExtractorRunsOnlyASingleSelect()
        EnsureAdmin()
        ' A throwaway table with one row, dropped in Finally whatever the result.
        Dim table As String = Unique("extract")
        Exec("CREATE TABLE " & table & " (a INT)")
        Exec("INSERT INTO " & table & " VALUES (1)")
        Try
            Using f As New frmDataExtractor
                ' Statements that would change the database are refused, whatever their keyword.
                For Each text As String In {"TRUNCATE TABLE " & table, "DROP TABLE " & table, _
                                            "SELECT a FROM " & table & "; DROP TABLE " & table}
                    SyncLock Messages
                        Messages.Clear()
                    End SyncLock
                    f.TextBox1.Text = text
                    Raise(f, "ButtonShowData_Click")
                    Assert.Contains("Data retrieval FAILED", MessagesText())
                    ' The row count is read through RootQuery with the schema name, apart from the
                    ' extractor, and must still be 1 after each refused statement.
                    Assert.Equal(1L, CLng(RootQuery("SELECT count(*) FROM pellebexdb." & table).Rows(0)(0)))
                Next
                ' A plain single SELECT on the same table is allowed and shows its one row.
                f.TextBox1.Text = "SELECT a FROM " & table
                Raise(f, "ButtonShowData_Click")
                Assert.Contains("Data retrieval successful", MessagesText())
                Assert.Equal(1, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            End Using
        Finally
            RootQuery("DROP TABLE IF EXISTS pellebexdb." & table)
        End Try
    End Sub

    <Fact>
    Public Sub DataExtractorReadsAnIdusersColumnAndClearsTheGridOnARefusal()
        Dim main As MDIParent1 = MainWindow()
        ' The extractor is opened from the menu here, so it is the MDI child form and is closed in
        ' Finally.
        Raise(main, "DataAnalysisToolStripMenuItem_Click")
        Dim f As frmDataExtractor = main.MdiChildren.OfType(Of frmDataExtractor)().First()
        Try
            SyncLock Messages
                Messages.Clear()
            End SyncLock
            ' The query names an idusers column, yet it reads project rather than users, so it is
            ' allowed.
            f.TextBox1.Text = "SELECT project_name, idusers FROM project WHERE idproject=" & ProjectID
            Raise(f, "ButtonShowData_Click")
            Assert.Contains("Data retrieval successful", MessagesText())
            Assert.Equal(1, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            ' A query on users is refused, and the grid must then be empty rather than still
            ' showing the project row.
            f.TextBox1.Text = "SELECT * FROM users"
            Raise(f, "ButtonShowData_Click")
            Assert.Contains("Data retrieval FAILED", MessagesText())
            Assert.Equal(0, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UserLogListEndsTheChosenSession()
        Dim main As MDIParent1 = MainWindow()
        ' A second connection with the same login gives a server session the list can show and the
        ' test can end.
        Using other As New MySql.Data.MySqlClient.MySqlConnection("server=" & Server & ";user id=" & gsUserLogin & ";password=" & gsUserPassword & gsPw & ";database=pellebexdb")
            other.Open()
            Dim thread As Integer = other.ServerThread
            Raise(main, "UserLogListToolStripMenuItem_Click")
            Dim f As frmUserLogList = main.MdiChildren.OfType(Of frmUserLogList)().First()
            Try
                ' Polls up to 100 times with 50 ms sleeps, about 5 seconds, until the list has
                ' rows.
                For i As Integer = 1 To 100
                    If f.DataGridView1.Rows.Count > 0 Then Exit For
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                Next
                ' The row to end is the one whose id is this connection's server thread.
                Dim row As DataGridViewRow = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("id").Value) = thread)
                f.DataGridView1.CurrentCell = row.Cells("id")
                f.ButtonKill.PerformClick()
                Assert.Contains("Kill successful", MessagesText())
                ' A failed ping shows the server really closed that session.
                Assert.False(other.Ping())
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClientBirthdayUpdateListsAndResetsTheBirthdays()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("B")
        ' A client in the current project with a birthdate set, so that it appears in the list.
        Exec("INSERT INTO client (idproject, client_code, account_name, birthdate) VALUES (@p0,@p1,'BIRTH, DAY','1980-05-17')", ProjectID, code)
        main.UpdateMembersToolStripMenuItem.PerformClick()
        Dim f As frmClientUpdateBirthday = main.MdiChildren.OfType(Of frmClientUpdateBirthday)().First()
        Try
            f.ButtonShow.PerformClick()
            Assert.Contains(f.DataGridView1.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("client_code").Value & "") = code)
            ' After the reset, the client's birthdate must be NULL.
            f.ButtonResetClientType.PerformClick()
            Assert.Contains("Reset Client Birthday successful", MessagesText())
            Assert.True(IsDBNull(Scalar("SELECT birthdate FROM client WHERE client_code=@p0", code)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClientBirthdayResetKeepsOtherProjectsBirthdays()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("B")
        ' A project of its own, so no later project takes over the client.
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("OTHER "))
        ' LAST_INSERT_ID() gives the id of the project just inserted, so the client belongs to
        ' that project and not to the current one.
        Exec("INSERT INTO client (idproject, client_code, account_name, birthdate) VALUES (LAST_INSERT_ID(),@p0,'OTHER, PROJECT','1975-02-03')", code)
        main.UpdateMembersToolStripMenuItem.PerformClick()
        Dim f As frmClientUpdateBirthday = main.MdiChildren.OfType(Of frmClientUpdateBirthday)().First()
        Try
            f.ButtonResetClientType.PerformClick()
            Assert.Contains("Reset Client Birthday successful", MessagesText())
            ' The reset must leave this client's birthdate as it was, so it reaches only the
            ' current project's clients.
            Assert.False(IsDBNull(Scalar("SELECT birthdate FROM client WHERE client_code=@p0", code)))
        Finally
            f.Close()
        End Try
    End Sub

End Class
