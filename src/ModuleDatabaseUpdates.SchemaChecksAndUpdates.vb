Imports MySql.Data.MySqlClient

''' <summary>
''' The Database Update routines that MDIParent1 calls, and the existence checks
''' the routines use. Each routine checks information_schema first, so it can run on the blank
''' database, or a second time, without error.
''' </summary>
Partial Module ModuleDatabaseUpdates

    ''' <summary>
    ''' True when table_name of the current schema (pellebexdb) has column_name.
    ''' </summary>
    Function CheckIfExists_Column(ByVal table_name As String, ByVal column_name As String) As Boolean
        Return CountSchemaRows("SELECT count(*) FROM information_schema.COLUMNS " & _
                               "WHERE TABLE_SCHEMA=@schema AND TABLE_NAME=@table_name AND COLUMN_NAME=@name", _
                               table_name, column_name) > 0
    End Function

    ''' <summary>
    ''' True when table_name of the current schema has an index named index_name (any case).
    ''' </summary>
    Function CheckIfExists_Index(ByVal table_name As String, ByVal index_name As String) As Boolean
        Return CountSchemaRows("SELECT count(*) FROM information_schema.STATISTICS " & _
                               "WHERE TABLE_SCHEMA=@schema AND TABLE_NAME=@table_name AND INDEX_NAME=@name", _
                               table_name, index_name) > 0
    End Function

    ''' <summary>
    ''' True when the current schema has table_name.
    ''' </summary>
    Function CheckIfExists_Table(ByVal table_name As String) As Boolean
        Return CountSchemaRows("SELECT count(*) FROM information_schema.TABLES " & _
                               "WHERE TABLE_SCHEMA=@schema AND TABLE_NAME=@table_name", _
                               table_name, "") > 0
    End Function

    ''' <summary>
    ''' True when the current schema has the stored procedure proc_name.
    ''' </summary>
    Function CheckIfExists_Procedure(ByVal proc_name As String) As Boolean
        Return CountSchemaRows("SELECT count(*) FROM information_schema.ROUTINES " & _
                               "WHERE ROUTINE_SCHEMA=@schema AND ROUTINE_NAME=@name", _
                               "", proc_name) > 0
    End Function

    Private Function CountSchemaRows(ByVal sql As String, ByVal table_name As String, ByVal name As String) As Integer
        Dim cmd As New MySqlCommand(sql, myConn)
        Try
            cmd.Parameters.AddWithValue("@schema", gsDatabase)
            cmd.Parameters.AddWithValue("@table_name", table_name)
            cmd.Parameters.AddWithValue("@name", name)
            Return CInt(cmd.ExecuteScalar())
        Finally
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Adds table_name.column_name with the given definition when it is missing. Returns True when
    ''' the column was added.
    ''' </summary>
    Private Function AddColumnIfMissing(ByVal table_name As String, ByVal column_name As String, ByVal definition As String) As Boolean
        If CheckIfExists_Column(table_name, column_name) Then Return False
        ExecuteUpdateSQL("ALTER TABLE `" & gsDatabase & "`.`" & table_name & "` ADD COLUMN `" & column_name & "` " & definition)
        Return True
    End Function

    ''' <summary>
    ''' Changes table_name.column_name to the given definition when the column exists and its
    ''' numeric scale or character length is below the wanted one (a second run changes nothing).
    ''' </summary>
    Private Function WidenColumn(ByVal table_name As String, ByVal column_name As String, ByVal definition As String, _
                                 ByVal min_scale As Integer, ByVal min_length As Integer) As Boolean
        Dim cmd As New MySqlCommand("SELECT IFNULL(NUMERIC_SCALE,0) AS num_scale, IFNULL(CHARACTER_MAXIMUM_LENGTH,0) AS char_length " & _
                                    "FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=@schema AND TABLE_NAME=@table_name AND COLUMN_NAME=@column_name", myConn)
        Dim dt As New DataTable
        Try
            cmd.Parameters.AddWithValue("@schema", gsDatabase)
            cmd.Parameters.AddWithValue("@table_name", table_name)
            cmd.Parameters.AddWithValue("@column_name", column_name)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            If dt.Rows.Count = 0 Then Return False
            If CInt(dt.Rows(0)("num_scale")) >= min_scale And CLng(dt.Rows(0)("char_length")) >= min_length Then Return False
        Finally
            cmd.Dispose()
            dt.Dispose()
        End Try
        ExecuteUpdateSQL("ALTER TABLE `" & gsDatabase & "`.`" & table_name & "` MODIFY COLUMN `" & column_name & "` " & definition)
        Return True
    End Function

    Private Sub ExecuteUpdateSQL(ByVal sql As String)
        Dim cmd As New MySqlCommand(sql, myConn)
        Try
            cmd.CommandTimeout = 6000
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks the usual "Continue?" question of a Database Update step.
    ''' </summary>
    Private Function ConfirmDatabaseUpdate(ByVal title As String) As Boolean
        Return MsgBox(title & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes
    End Function

    ''' <summary>
    ''' Runs one Database Update step after the user confirms: a wait cursor, the step, then
    ''' "Update successful." or the error text.
    ''' </summary>
    Private Sub RunDatabaseUpdate(ByVal title As String, ByVal update_step As Action)
        Try
            If ConfirmDatabaseUpdate(title) Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                update_step()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 4.1.5.3: the withdrawal and share tags of a level-4 account (Withdrawal Setup, Share Capital
    ''' Setup: gl4.withdrawal='1', gl4.share='1').
    ''' </summary>
    Public Sub DB_Update_Version4153()
        RunDatabaseUpdate("Version 4.1.5.3 Withdrawal and Share tag on GL.", _
            Sub()
                AddColumnIfMissing("gl4", "withdrawal", "TINYINT(1) NOT NULL DEFAULT 0")
                AddColumnIfMissing("gl4", "share", "TINYINT(1) NOT NULL DEFAULT 0")
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.5.3: the terms type of a loan product (days, months, ...), read with its terms by the
    ''' loan application forms and Loan Charges.
    ''' </summary>
    Public Sub DB_Update_Version4153_TermsType()
        RunDatabaseUpdate("Version 4.1.5.3 Terms Type on Loan Charges.", _
            Sub()
                AddColumnIfMissing("loan_charges_type", "terms_type", "VARCHAR(20) AFTER `terms`")
                AddColumnIfMissing("loan", "terms_type", "VARCHAR(20) AFTER `terms`")
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.5.5: the savings and time deposit tags of a level-4 account (Savings Deposit Setup,
    ''' Time Deposit Setup).
    ''' </summary>
    Public Sub DB_Update_Version4155_SavingsTime()
        RunDatabaseUpdate("Version 4.1.5.5 Savings and Time Deposit tag on GL.", _
            Sub()
                AddColumnIfMissing("gl4", "savings", "TINYINT(1) NOT NULL DEFAULT 0")
                AddColumnIfMissing("gl4", "timedep", "TINYINT(1) NOT NULL DEFAULT 0")
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.5.6: margins and design of a printing setup (frmPrintingSetup).
    ''' </summary>
    Public Sub DB_Update_Version4156_PrinterMargin()
        RunDatabaseUpdate("Version 4.1.5.6 Printing Setup Margin and Design.", _
            Sub()
                AddColumnIfMissing("printerset", "design", "VARCHAR(45)")
                AddColumnIfMissing("printerset", "page1", "INT(10)")
                AddColumnIfMissing("printerset", "page2", "INT(10)")
                AddColumnIfMissing("printerset", "centerfold", "INT(10)")
                AddColumnIfMissing("printerset", "starting_line", "INT(10)")
                AddColumnIfMissing("printerset", "top_margin", "DECIMAL(8,2) NOT NULL DEFAULT 0")
                AddColumnIfMissing("printerset", "bottom_margin", "DECIMAL(8,2) NOT NULL DEFAULT 0")
                AddColumnIfMissing("printerset", "left_margin", "DECIMAL(8,2) NOT NULL DEFAULT 0")
                AddColumnIfMissing("printerset", "right_margin", "DECIMAL(8,2) NOT NULL DEFAULT 0")
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.5.9: amortization amounts kept to five decimals, so that the installments add up to the
    ''' loan exactly (the later amort columns of 4.1.9.6 have the same scale).
    ''' </summary>
    Public Sub DB_Update_Version4159_AdjustAmort()
        RunDatabaseUpdate("Version 4.1.5.9 Adjusted Amortization.", _
            Sub()
                WidenColumn("amort", "principal", "DECIMAL(12,5) NOT NULL DEFAULT 0", 5, 0)
                WidenColumn("amort", "interest", "DECIMAL(12,5) NOT NULL DEFAULT 0", 5, 0)
                WidenColumn("amort", "service", "DECIMAL(12,5) NOT NULL DEFAULT 0", 5, 0)
                WidenColumn("amort", "amount", "DECIMAL(12,5) NOT NULL DEFAULT 0", 5, 0)
                WidenColumn("amort", "balance", "DECIMAL(14,5) NOT NULL DEFAULT 0", 5, 0)
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.6.0: the days divisor of a loan charge (interest per day = rate / days_divisor, 360 when
    ''' zero), read by the loan application forms.
    ''' </summary>
    Public Sub DB_Update_Version4160_DaysDivisor()
        RunDatabaseUpdate("Version 4.1.6.0 Loan Charges Days Divisor.", _
            Sub()
                AddColumnIfMissing("loan_charges", "days_divisor", "INT(10) UNSIGNED NOT NULL DEFAULT 0")
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.6.0: client names long enough for the names that Client Migration imports.
    ''' </summary>
    Public Sub DB_Update_Version4160_ClientMigration()
        RunDatabaseUpdate("Version 4.1.6.0 Client Migration Name Adjust.", _
            Sub()
                WidenColumn("client", "account_name", "VARCHAR(150) NOT NULL DEFAULT ''", 0, 150)
                WidenColumn("client", "lastname", "VARCHAR(45)", 0, 45)
                WidenColumn("client", "firstname", "VARCHAR(45)", 0, 45)
                WidenColumn("client", "midname", "VARCHAR(45)", 0, 45)
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.6.8: the extra fields of the dividend and patronage refund computation (the months, the
    ''' reference and the exclusion flags the computation forms save).
    ''' </summary>
    Public Sub DB_Update_Version4168_Dividend()
        RunDatabaseUpdate("Version 4.1.6.8 Dividend extra fields.", _
            Sub()
                AddColumnIfMissing("dividend", "firstmonth", "DATE")
                AddColumnIfMissing("dividend", "number_months", "INT(10) UNSIGNED NOT NULL DEFAULT 12")
                AddColumnIfMissing("dividend", "allocated_income", "DECIMAL(15,2) NOT NULL DEFAULT 0")
                AddColumnIfMissing("dividend", "dividend_factor", "DECIMAL(15,8) NOT NULL DEFAULT 0")
                AddColumnIfMissing("dividend", "exclude_closed", "TINYINT(1) NOT NULL DEFAULT 0")
                AddColumnIfMissing("dividend", "exclude_dlq", "TINYINT(1) NOT NULL DEFAULT 0")
                AddColumnIfMissing("div_det", "reference1", "VARCHAR(45)")
                AddColumnIfMissing("div_det", "patref", "DECIMAL(15,2) NOT NULL DEFAULT 0")
                AddColumnIfMissing("div_det", "dlq", "TINYINT(1) NOT NULL DEFAULT 0")
                AddColumnIfMissing("div_det", "excluded", "TINYINT(1) NOT NULL DEFAULT 0")
                AddColumnIfMissing("div_det", "closed", "TINYINT(1) NOT NULL DEFAULT 0")
            End Sub)
    End Sub

    ''' <summary>
    ''' 4.1.6.9: the stored procedures of the dividend and patronage refund computation
    ''' (proc_dividend, proc_account_balance, proc_check_client_closed), dropped and created again.
    ''' </summary>
    Public Sub DB_Update_Version4169_DividendStoredProcedure()
        RunDatabaseUpdate("Version 4.1.6.9 Dividend Stored Procedure.", _
            Sub()
                ExecuteUpdateSQL("DROP PROCEDURE IF EXISTS `" & gsDatabase & "`.`proc_account_balance`")
                ExecuteUpdateSQL("CREATE PROCEDURE `" & gsDatabase & "`.`proc_account_balance`(IN idaccount_register VARCHAR(20), IN idgl4 VARCHAR(20), " & _
                                 "IN dEnddate DATE, OUT account_balance DOUBLE) " & _
                                 "BEGIN " & _
                                 "SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) INTO account_balance " & _
                                 "FROM trandet td " & _
                                 "LEFT JOIN tran t ON t.idtran = td.idtran " & _
                                 "LEFT JOIN trandet_account tl ON tl.idtrandet = td.idtrandet " & _
                                 "WHERE tl.idaccount_register = idaccount_register AND td.idgl4 = idgl4 " & _
                                 "AND t.posted = '1' AND t.cancelled = '0' AND t.doc_date <= dEnddate; " & _
                                 "END")

                ExecuteUpdateSQL("DROP PROCEDURE IF EXISTS `" & gsDatabase & "`.`proc_check_client_closed`")
                ExecuteUpdateSQL("CREATE PROCEDURE `" & gsDatabase & "`.`proc_check_client_closed`(IN idclient VARCHAR(20), OUT client_closed BIT) " & _
                                 "BEGIN " & _
                                 "SET client_closed = 0; " & _
                                 "SELECT IF(c.closed = 1, 1, 0) INTO client_closed FROM client c WHERE c.idclient = idclient LIMIT 1; " & _
                                 "END")

                ExecuteUpdateSQL("DROP PROCEDURE IF EXISTS `" & gsDatabase & "`.`proc_dividend`")
                ExecuteUpdateSQL("CREATE PROCEDURE `" & gsDatabase & "`.`proc_dividend`(IN PROJECT VARCHAR(20), IN IDGL4 VARCHAR(20), IN SORT_BY VARCHAR(100)) " & _
                                 "BEGIN " & _
                                 "DECLARE _sort VARCHAR(100) DEFAULT ''; " & _
                                 "IF SORT_BY IN ('ORDER BY c.client_code', 'ORDER BY c.account_name') THEN SET _sort = SORT_BY; " & _
                                 "ELSE SET _sort = 'ORDER BY c.client_code'; END IF; " & _
                                 "EXECUTE IMMEDIATE CONCAT(" & _
                                 "'SELECT c.idclient, ar.idaccount_register, ar.idgl4, d.doc_num AS reference, ', " & _
                                 "'c.client_code, c.account_name, g.short_name, c.closed ', " & _
                                 "'FROM account_register ar ', " & _
                                 "'LEFT JOIN client c ON c.idclient = ar.idclient ', " & _
                                 "'LEFT JOIN gl4 g ON g.idgl4 = ar.idgl4 ', " & _
                                 "'LEFT JOIN doc_num d ON d.iddoc_num = ar.iddoc_num ', " & _
                                 "'WHERE ar.idproject = ? AND ar.idgl4 = ? ', _sort) " & _
                                 "USING PROJECT, IDGL4; " & _
                                 "END")
            End Sub)
    End Sub

#Region "Blank schema: tables and columns as the shipped pellebexdb.sql defines them"

    ''' <summary>
    ''' The CREATE TABLE statement of table_name in the blank database shipped with the program
    ''' (pellebexdb.sql), or "" when the file or the table is not there.
    ''' </summary>
    Function BlankTableDefinition(ByVal table_name As String) As String
        Dim sFile As String = BlankDatabasePath()
        If Not System.IO.File.Exists(sFile) Then Return ""
        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match( _
            System.IO.File.ReadAllText(sFile), _
            "CREATE TABLE `" & System.Text.RegularExpressions.Regex.Escape(table_name) & "` \(.*?\n\)[^;]*;", _
            System.Text.RegularExpressions.RegexOptions.Singleline)
        If m.Success Then Return m.Value.TrimEnd(";"c)
        Return ""
    End Function

    ''' <summary>
    ''' Creates table_name as the blank database defines it, when the table is missing.
    ''' </summary>
    Private Sub EnsureTable(ByVal table_name As String)
        If CheckIfExists_Table(table_name) Then Exit Sub
        Dim sDefinition As String = BlankTableDefinition(table_name)
        If sDefinition = "" Then Throw New ApplicationException("No definition of table " & table_name & " in " & BlankDatabaseFile & ".")
        ExecuteUpdateSQL("SET FOREIGN_KEY_CHECKS=0")
        Try
            ExecuteUpdateSQL(sDefinition.Replace("CREATE TABLE `", "CREATE TABLE IF NOT EXISTS `" & gsDatabase & "`.`"))
        Finally
            ExecuteUpdateSQL("SET FOREIGN_KEY_CHECKS=1")
        End Try
    End Sub

    ''' <summary>
    ''' Adds table_name.column_name with the definition of the blank database when it is missing
    ''' (and creates the whole table when that is missing).
    ''' </summary>
    Private Sub EnsureColumn(ByVal table_name As String, ByVal column_name As String)
        If Not CheckIfExists_Table(table_name) Then
            EnsureTable(table_name)
            Exit Sub
        End If
        If CheckIfExists_Column(table_name, column_name) Then Exit Sub
        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match( _
            BlankTableDefinition(table_name), "^\s*`" & column_name & "` (.*?),?\s*$", _
            System.Text.RegularExpressions.RegexOptions.Multiline)
        If Not m.Success Then Throw New ApplicationException("No definition of column " & table_name & "." & column_name & " in " & BlankDatabaseFile & ".")
        AddColumnIfMissing(table_name, column_name, m.Groups(1).Value)
    End Sub

    ''' <summary>
    ''' Adds a menu option (by name) when it is not there yet.
    ''' </summary>
    Private Sub EnsureMenuOption(ByVal menu_name As String, ByVal description As String, ByVal accessibility As Boolean)
        Dim cmd As New MySqlCommand("INSERT INTO `" & gsDatabase & "`.`menu_options` (menu_name, description, accessibility) " & _
                                    "SELECT @menu_name, @description, @accessibility FROM DUAL " & _
                                    "WHERE NOT EXISTS (SELECT 1 FROM `" & gsDatabase & "`.`menu_options` WHERE menu_name=@menu_name)", myConn)
        Try
            cmd.Parameters.AddWithValue("@menu_name", menu_name)
            cmd.Parameters.AddWithValue("@description", description)
            cmd.Parameters.AddWithValue("@accessibility", If(accessibility, 1, 0))
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a user access right (by name) when it is not there yet.
    ''' </summary>
    Private Sub EnsureAccess(ByVal access As String)
        Dim cmd As New MySqlCommand("INSERT INTO `" & gsDatabase & "`.`access` (access) SELECT @access FROM DUAL " & _
                                    "WHERE NOT EXISTS (SELECT 1 FROM `" & gsDatabase & "`.`access` WHERE access=@access)", myConn)
        Try
            cmd.Parameters.AddWithValue("@access", access)
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a document type (by description, which GetDocTypeID looks up) when it is not there.
    ''' </summary>
    Private Sub EnsureDocType(ByVal doc_type As String, ByVal description As String)
        Dim cmd As New MySqlCommand("INSERT INTO `" & gsDatabase & "`.`doc_type` (doc_type, description) SELECT @doc_type, @description FROM DUAL " & _
                                    "WHERE NOT EXISTS (SELECT 1 FROM `" & gsDatabase & "`.`doc_type` WHERE description=@description)", myConn)
        Try
            cmd.Parameters.AddWithValue("@doc_type", doc_type)
            cmd.Parameters.AddWithValue("@description", description)
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Changes table_name.column_name to the definition of the blank database when its data type
    ''' differs from data_type (a second run changes nothing).
    ''' </summary>
    Private Sub EnsureColumnType(ByVal table_name As String, ByVal column_name As String, ByVal data_type As String)
        EnsureColumn(table_name, column_name)
        Dim cmd As New MySqlCommand("SELECT DATA_TYPE FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=@schema AND TABLE_NAME=@table_name AND COLUMN_NAME=@column_name", myConn)
        Dim sType As String = ""
        Try
            cmd.Parameters.AddWithValue("@schema", gsDatabase)
            cmd.Parameters.AddWithValue("@table_name", table_name)
            cmd.Parameters.AddWithValue("@column_name", column_name)
            sType = cmd.ExecuteScalar() & ""
        Finally
            cmd.Dispose()
        End Try
        If sType.ToLower = data_type.ToLower Then Exit Sub
        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match( _
            BlankTableDefinition(table_name), "^\s*`" & column_name & "` (.*?),?\s*$", _
            System.Text.RegularExpressions.RegexOptions.Multiline)
        If m.Success Then
            ExecuteUpdateSQL("ALTER TABLE `" & gsDatabase & "`.`" & table_name & "` MODIFY COLUMN `" & column_name & "` " & m.Groups(1).Value)
        End If
    End Sub

#End Region

#Region "Database Update items that had no routine"

    ''' <summary>4.2.0.4: the fixed service amount of a loan product.</summary>
    Public Sub DB_Update_Version4204_ServiceAmountSetup()
        RunDatabaseUpdate("Version 4.2.0.4 Service Amount Setup.", Sub() EnsureColumn("loan_charges_type", "service_amount"))
    End Sub

    ''' <summary>4.2.1.2: post-dated checks of a loan.</summary>
    Public Sub DB_Update_Version4211_PDC()
        RunDatabaseUpdate("Version 4.2.1.2 PDC.", Sub() EnsureTable("pdc"))
    End Sub

    ''' <summary>4.2.1.3: the menu options table.</summary>
    Public Sub DB_Update_Version4213_MenuOptions()
        RunDatabaseUpdate("Version 4.2.1.3 Menu Options.", Sub() EnsureTable("menu_options"))
    End Sub

    ''' <summary>4.2.2.4: menu option Cash Collection - 2.</summary>
    Public Sub DB_Update_Version4224_MenuOptionCollection2()
        RunDatabaseUpdate("Version 4.2.2.4 Menu Option Collection 2.", Sub() EnsureMenuOption("Cash Collection - 2", "Cash collection - 2.", True))
    End Sub

    ''' <summary>4.2.2.8: the group of a migrated client (group, cluster and rank).</summary>
    Public Sub DB_Update_Version4228_LoanMigrationGroup()
        RunDatabaseUpdate("Version 4.2.2.8 Loan Migration Group.", _
            Sub()
                EnsureTable("group_area")
                EnsureTable("cluster")
                EnsureTable("rank")
                EnsureColumn("client", "idgroup_area")
                EnsureColumn("client", "idcluster")
                EnsureColumn("client", "idrank")
            End Sub)
    End Sub

    ''' <summary>4.2.3.0: the DM/CM document.</summary>
    Public Sub DB_Update_Version4230_NewDocDMCM()
        RunDatabaseUpdate("Version 4.2.3.0 New Document DM/CM.", Sub() EnsureDocType("DM", "DM/CM"))
    End Sub

    ''' <summary>4.2.3.4: the service fee of a post-dated check.</summary>
    Public Sub DB_Update_Version4234_PDCServiceFee()
        RunDatabaseUpdate("Version 4.2.3.4 PDC add service fee.", Sub() EnsureColumn("pdc", "service_fee"))
    End Sub

    ''' <summary>4.2.3.9: the initial setup mode of a project.</summary>
    Public Sub DB_Update_Version4239_InitialSetupMode()
        RunDatabaseUpdate("Version 4.2.3.9 Initial Setup Mode.", Sub() EnsureColumn("project", "initial_mode"))
    End Sub

    ''' <summary>4.2.4.1: menu option Cash Collection - 3.</summary>
    Public Sub DB_Update_Version4241_MenuOptionCollection3()
        RunDatabaseUpdate("Version 4.2.4.1 Menu Option Collection 3.", Sub() EnsureMenuOption("Cash Collection - 3", "Cash collection - 3.", True))
    End Sub

    ''' <summary>4.2.4.3: the subscribed capital of a client.</summary>
    Public Sub DB_Update_Version4243_SubscribedCapital()
        RunDatabaseUpdate("Version 4.2.4.3 Subscribed Capital.", Sub() EnsureColumn("client", "subscribed_capital"))
    End Sub

    ''' <summary>4.2.4.4: the diminishing interest and service tags of a loan account.</summary>
    Public Sub DB_Update_Version4244_InterestDiminishing()
        RunDatabaseUpdate("Version 4.2.4.4 Interest Diminishing.", _
            Sub()
                EnsureColumn("gl4", "interest_dim")
                EnsureColumn("gl4", "service_dim")
            End Sub)
    End Sub

    ''' <summary>4.2.4.6: menu option Savings Interest - 3.</summary>
    Public Sub DB_Update_Version4246_SavingsInterest3()
        RunDatabaseUpdate("Version 4.2.4.6 Savings Interest - 3.", Sub() EnsureMenuOption("Savings Interest - 3", "Savings interest computation - 3.", True))
    End Sub

    ''' <summary>4.2.4.8: billing import: transaction codes and the imported bank billing.</summary>
    Public Sub DB_Update_Version4248_ImportForBilling()
        RunDatabaseUpdate("Version 4.2.4.8 Import for Billing.", _
            Sub()
                EnsureTable("billing_interface")
                EnsureTable("trandet_billing_adb")
                EnsureTable("trandet_not_found")
            End Sub)
    End Sub

    ''' <summary>4.2.5.4: menu option Batch PDC Payment.</summary>
    Public Sub DB_Update_Version4254_MenuOptionBatchPDCPayment()
        RunDatabaseUpdate("Version 4.2.5.4 Menu Option - Batch PDC Payment.", Sub() EnsureMenuOption("Batch PDC Payment", "Batch payment of post-dated checks.", True))
    End Sub

    ''' <summary>4.2.9.1: longer project names.</summary>
    Public Sub DB_Update_Version4291_ProjectDescriptionExpanded()
        RunDatabaseUpdate("Version 4.2.9.1 Project Description expanded.", Sub() WidenColumn("project", "project_name", "VARCHAR(100) NOT NULL DEFAULT ''", 0, 100))
    End Sub

    ''' <summary>4.3.1.6: menu option Loan Application - With Benefits Deduction.</summary>
    Public Sub DB_Update_Version4316_LoanWithBenefitsDeduction()
        RunDatabaseUpdate("Version 4.3.1.6 Loan with Benefits Deduction.", Sub() EnsureMenuOption("Loan Application - With Benefits Deduction", "Loan application with benefits deduction.", True))
    End Sub

    ''' <summary>4.3.1.9: the audit trail.</summary>
    Public Sub DB_Update_Version4319_AuditTrail()
        RunDatabaseUpdate("Version 4.3.1.9 Audit Trail.", Sub() EnsureTable("audit_trail"))
    End Sub

    ''' <summary>4.3.1.9: bank reconciliation of issued checks.</summary>
    Public Sub DB_Update_Version4319_BankRecon()
        RunDatabaseUpdate("Version 4.3.1.9 Bank Recon.", _
            Sub()
                EnsureColumn("check_out", "inbank")
                EnsureColumn("check_out", "bank_amount")
                EnsureColumn("check_out", "difference")
                EnsureColumn("check_out", "page_number")
                EnsureTable("tran_bankrecon")
                EnsureTable("trandet_bankrecon")
            End Sub)
    End Sub

    ''' <summary>4.3.2.0: the summary tag of a transaction.</summary>
    Public Sub DB_Update_Version4320_TranSummaryField()
        RunDatabaseUpdate("Version 4.3.2.0 Tran Summary field.", Sub() EnsureColumn("tran", "summary"))
    End Sub

    ''' <summary>4.3.2.0: variable values of any length.</summary>
    Public Sub DB_Update_Version4320_VariableValueAdjusted()
        RunDatabaseUpdate("Version 4.3.2.0 Variable Value adjusted.", Sub() EnsureColumnType("sys_variable", "variable_values", "text"))
    End Sub

    ''' <summary>4.3.2.7: the savings interest document.</summary>
    Public Sub DB_Update_Version4327_SavingsInterestDoc()
        RunDatabaseUpdate("Version 4.3.2.7 Savings Interest Document.", Sub() EnsureDocType("SI", "SAVINGS INTEREST"))
    End Sub

    ''' <summary>4.3.2.8: petty cash fund replenishments.</summary>
    Public Sub DB_Update_Version4328_PettyCashFundTable()
        RunDatabaseUpdate("Version 4.3.2.8 Petty Cash Fund table.", Sub() EnsureTable("pettycash"))
    End Sub

    ''' <summary>4.3.2.9: menu option Account Verification - 3.</summary>
    Public Sub DB_Update_Version4329_AccountVerification3Menu()
        RunDatabaseUpdate("Version 4.3.2.9 Account Verification 3 menu.", Sub() EnsureMenuOption("Account Verification - 3", "Account Verification - 3.", True))
    End Sub

    ''' <summary>4.3.4.0: the password of a client.</summary>
    Public Sub DB_Update_Version4340_ClientPassword()
        RunDatabaseUpdate("Version 4.3.4.0 Password field on Client.", Sub() EnsureColumn("client", "password"))
    End Sub

    ''' <summary>4.3.4.0: user access rights of Document and Check Issuance.</summary>
    Public Sub DB_Update_Version4340_UserAccessDocumentCheckIssuance()
        RunDatabaseUpdate("Version 4.3.4.0 User access Document/Check Issuance.", _
            Sub()
                EnsureAccess("DOCUMENT ISSUANCE")
                EnsureAccess("CHECK ISSUANCE")
            End Sub)
    End Sub

    ''' <summary>4.3.4.4: the purchase journal (document and its delivery and order numbers).</summary>
    Public Sub DB_Update_Version4344_PurchaseJournal()
        RunDatabaseUpdate("Version 4.3.4.4 Purchase Journal Transaction.", _
            Sub()
                EnsureDocType("PJ", "PURCHASE JOURNAL")
                EnsureTable("trandet_delivery")
                EnsureAccess("TRANSACTION-PURCHASE JOURNAL")
            End Sub)
    End Sub

    ''' <summary>4.3.4.7: the sales journal (document and its invoice and charge numbers).</summary>
    Public Sub DB_Update_Version4347_SalesJournal()
        RunDatabaseUpdate("Version 4.3.4.7 Sales Journal Transaction.", _
            Sub()
                EnsureDocType("SJ", "SALES JOURNAL")
                EnsureTable("trandet_sales")
                EnsureAccess("TRANSACTION-SALES JOURNAL")
            End Sub)
    End Sub

    ''' <summary>4.3.5.0: user access right of the Adjustment Generator.</summary>
    Public Sub DB_Update_Version4350_UserAccessAdjustmentGenerator()
        RunDatabaseUpdate("Version 4.3.5.0 User access Adjustment Generator.", Sub() EnsureAccess("ADJUSTMENT GENERATOR"))
    End Sub

    ''' <summary>4.3.5.0: the parameters of a collection (billing) list.</summary>
    Public Sub DB_Update_Version4350_CollectionListParameters()
        RunDatabaseUpdate("Version 4.3.5.0 Collection List Parameters.", Sub() EnsureTable("tran_billing_para"))
    End Sub

    ''' <summary>4.3.7.4: the collector of a client.</summary>
    Public Sub DB_Update_Version4374_CollectorToClient()
        RunDatabaseUpdate("Version 4.3.7.4 Collector on Client.", Sub() EnsureColumn("client", "idcollector"))
    End Sub

    ''' <summary>4.3.7.5: the ledger printing tag of an account.</summary>
    Public Sub DB_Update_Version4375_LedgerPrintingTag()
        RunDatabaseUpdate("Version 4.3.7.5 Ledger Printing Tag.", Sub() EnsureColumn("gl4", "print_ledger"))
    End Sub

    ''' <summary>4.3.8.0: the declining tag of a loan.</summary>
    Public Sub DB_Update_Version4380_DecliningLoan()
        RunDatabaseUpdate("Version 4.3.8.0 Update Declining Loan.", Sub() EnsureColumn("loan", "declining"))
    End Sub

    ''' <summary>4.3.9.0: user access right of the loan balance report.</summary>
    Public Sub DB_Update_Version4390_UserAccessLoanBalance()
        RunDatabaseUpdate("Version 4.3.9.0 User access Loan Balance.", Sub() EnsureAccess("LOAN BALANCE"))
    End Sub

    ''' <summary>4.3.9.0: the reprint status of an OR.</summary>
    Public Sub DB_Update_Version4390_ORReprintStatus()
        RunDatabaseUpdate("Version 4.3.9.0 OR Printing Reprint Status.", Sub() EnsureColumn("tran", "reprint"))
    End Sub

    ''' <summary>4.3.9.0: the hold-out amount of a withdrawal account.</summary>
    Public Sub DB_Update_Version4390_HoldOutAmount()
        RunDatabaseUpdate("Version 4.3.9.0 Hold-Out Amount for Withdrawal.", Sub() EnsureColumn("gl4", "hold_out_amount"))
    End Sub

    ''' <summary>4.3.9.0: the health care field of a client.</summary>
    Public Sub DB_Update_Version4390_HealthCare()
        RunDatabaseUpdate("Version 4.3.9.0 Health Care field on Client.", Sub() EnsureColumn("client", "health_care"))
    End Sub

    ''' <summary>4.3.9.0: cancelled checks.</summary>
    Public Sub DB_Update_Version4390_CancelledCheck()
        RunDatabaseUpdate("Version 4.3.9.0 Cancelled Check.", _
            Sub()
                EnsureColumn("check_num", "cancelled")
                EnsureColumn("check_out", "cancelled")
            End Sub)
    End Sub

    ''' <summary>4.3.9.1: document numbers two digits longer.</summary>
    Public Sub DB_Update_Version4391_DocumentTwoDigits()
        RunDatabaseUpdate("Version 4.3.9.1 Add 2 digits to Document.", Sub() WidenColumn("doc_num", "doc_num", "VARCHAR(20) NOT NULL DEFAULT ''", 0, 20))
    End Sub

#End Region

End Module
