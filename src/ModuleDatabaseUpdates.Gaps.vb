Imports MySql.Data.MySqlClient

''' <summary>
''' The Database Update routines that MDIParent1 calls and no piece holds, and the existence checks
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

End Module
