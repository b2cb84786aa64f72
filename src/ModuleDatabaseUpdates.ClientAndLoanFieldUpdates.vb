' Applies one-off schema and reference-data changes to the pellebexdb MySQL database, one public
' Sub per change, each run on the shared connection myConn. Every Sub follows the same sequence:
' ask the user to confirm, save session settings into @OLD_ user variables while relaxing checks,
' run its own statements, then restore the saved values. User variables are session-scoped, so the
' save and restore batches must both go through the same open connection. Errors are caught inside
' each Sub, passed to RestoreSessionSettings and shown in a message box, and the Finally block
' always disposes the objects and resets the cursor.
Partial Module ModuleDatabaseUpdates
    ''' <summary>
    ''' Widens loan.interest_rate to DECIMAL(8,6), which is eight digits with six after the point,
    ''' so values run up to 99.999999. For example, 12.5 is stored as 12.500000 and 0.0725 keeps all
    ''' four of its places.
    ''' </summary>
    Public Sub DB_Update_Version4360_AddDecimalInterestRate()

        Const sNewVersion As String = "4.3.6.0 Add Decimal to Interest Rate"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            ' Answering No skips every statement and shows no success message. The Finally block
            ' still runs, so the objects are disposed and the cursor is reset.
            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                ' DoEvents lets the wait cursor paint before the blocking ExecuteNonQuery calls
                ' occupy the UI thread.
                Application.DoEvents()

                mycommand.Connection = myConn
                ' CommandTimeout is in seconds, so 6000 gives each batch up to 100 minutes. This
                ' leaves room for ALTERs that rebuild large tables.
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With


                With mycommand
                    ' MODIFY replaces the whole column definition, so any NOT NULL, default or
                    ' comment the column had is dropped unless it is restated here. Because strict
                    ' mode is off for the session, existing values outside the new range are
                    ' clipped with a warning rather than failing the statement.
                    .CommandText = "ALTER TABLE `pellebexdb`.`loan` MODIFY COLUMN `interest_rate` DECIMAL(8,6);"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' Restores the saved settings. If an earlier step throws, the Catch restores
                    ' them instead and shows the exception message. DDL that already ran is
                    ' committed by MySQL and stays applied.
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Creates head_account, a link table pairing a head client id with sub account ids. Running it
    ''' a second time fails on CREATE TABLE because the table already exists, and MySQL's message is
    ''' shown by the Catch.
    ''' </summary>
    Public Sub DB_Update_Version4361_HeadAccount()

        Const sNewVersion As String = "4.3.6.1 Head Account"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mycommand.Connection = myConn
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' The unique pair key rejects inserting the same pair twice: (5, 9) a second
                    ' time fails, while (5, 10) or (6, 9) are accepted. Only head_account_id has a
                    ' foreign key. Deleting client 5 cascades and removes every row whose
                    ' head_account_id is 5, while sub_account_id values are not checked against
                    ' any table.
                    .CommandText = "CREATE TABLE  `pellebexdb`.`head_account` (" & _
                        "`idhead_account` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                        "`head_account_id` int(10) unsigned NOT NULL DEFAULT '0'," & _
                        "`sub_account_id` int(10) unsigned NOT NULL DEFAULT '0'," & _
                        "PRIMARY KEY (`idhead_account`)," & _
                        "UNIQUE KEY `Index_head_sub` (`head_account_id`,`sub_account_id`)," & _
                        "CONSTRAINT `FK_head_account_1` FOREIGN KEY (`head_account_id`) " & _
                        "REFERENCES `client` (`idclient`) ON DELETE CASCADE" & _
                        ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' This must run on the same connection that set the @OLD_ variables in the
                    ' first batch, because a different session would see those variables as NULL.
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Adds a single access right named PRIVACY ACCOUNT. Only the access column is supplied, so
    ''' every other column in that table takes its default or generated value.
    ''' </summary>
    Public Sub DB_Update_Version4361_AddPrivacyAccountAccess()

        Const sNewVersion As String = "4.3.6.1 Add new user access, Privacy Account Access"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mycommand.Connection = myConn
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    .CommandText = "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                                    "INSERT INTO `access` (`access`) VALUES " & _
                                    "('PRIVACY ACCOUNT');" & _
                                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Adds two DATE columns to client, placed after password. No default or NOT NULL is given, so
    ''' every existing client row gets NULL in both.
    ''' </summary>
    Public Sub DB_Update_Version4362_AddDateClosed()

        Const sNewVersion As String = "4.3.6.2 Add DATE CLOSED field and DATE OF CHANGE STATUS"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mycommand.Connection = myConn
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' A single ALTER with two ADD clauses changes the table in one statement.
                    ' date_change_status can name date_closed in its AFTER clause because MySQL
                    ' applies the clauses in order.
                    .CommandText = "ALTER TABLE `pellebexdb`.`client` ADD COLUMN `date_closed` DATE AFTER `password`," & _
                                    "ADD COLUMN `date_change_status` DATE AFTER `date_closed`;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Adds share and savings amount columns to both loan and amort, then registers a menu entry
    ''' for the screen that uses them.
    ''' </summary>
    Public Sub DB_Update_Version4371_Added_Share_to_Loan()

        Const sNewVersion As String = "4.3.7.2 Add SHARE AND SAVINGS FIELD to Loan Application"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mycommand.Connection = myConn
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' DECIMAL(12,2) holds values up to 9999999999.99. NOT NULL DEFAULT 0.00 fills
                    ' every existing loan row with zero in both new columns.
                    .CommandText = "ALTER TABLE `pellebexdb`.`loan` ADD COLUMN `share_amort` DECIMAL(12,2) NOT NULL DEFAULT 0.00 AFTER `idtran`," & _
                                    "ADD COLUMN `savings_amort` DECIMAL(12,2) NOT NULL DEFAULT 0.00 AFTER `share_amort`;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' The amort columns keep five decimal places and hold up to 9999999.99999. A
                    ' per-period share such as 1000.00 / 3 is therefore stored as 333.33333, more
                    ' precisely than the two places used on loan.
                    .CommandText = "ALTER TABLE `pellebexdb`.`amort` ADD COLUMN `share_amort` DECIMAL(12,5) NOT NULL DEFAULT 0.00000 AFTER `loan_balance`," & _
                                    "ADD COLUMN `savings_amort` DECIMAL(12,5) NOT NULL DEFAULT 0.00000 AFTER `share_amort`;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' VB does not process backslashes, so the \r\n reaches MySQL unchanged. MySQL
                    ' then turns it into a carriage return and line feed, because the session
                    ' SQL_MODE lacks NO_BACKSLASH_ESCAPES. The accessibility column is inserted as
                    ' 0.
                    .CommandText = "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                                    "INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES " & _
                                    "('Loan Application - With Share','Loan application with added share and savings field\r\n for included in amortization',0);" & _
                                     "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            ' Statements before the failing one stay applied. For example, if the amort ALTER
            ' fails, the loan columns from the previous statement remain, and a rerun then fails
            ' on the first ALTER because those columns already exist.
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Redefines the loan share and savings columns as plain DECIMAL(12,2). Existing values are
    ''' kept, since the precision and scale do not change.
    ''' </summary>
    Public Sub DB_Update_Version4372_ModifiedAdditionalFields()

        Const sNewVersion As String = "4.3.7.2 Modified Additional Loan fields"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mycommand.Connection = myConn
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With

                'Modify fields
                With mycommand
                    ' MODIFY drops any attribute that is not restated, so both columns lose the
                    ' NOT NULL and 0.00 default they were given when added. New loan rows that
                    ' omit these columns now get NULL instead of zero.
                    .CommandText = "ALTER TABLE `pellebexdb`.`loan` MODIFY COLUMN `share_amort` DECIMAL(12,2)," & _
                                    "MODIFY COLUMN `savings_amort` DECIMAL(12,2);"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reduces explanation to at most one row per idtran, then rebuilds the FK_explanation_1 index
    ''' as unique on idtran.
    ''' </summary>
    Public Sub DB_Update_Version4373_ModifiedExplanationTable()

        Const sNewVersion As String = "4.3.7.3 Modified Explanation Table"
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim mydt As DataTable = New DataTable
        Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Try

            If MsgBox("Version " & sNewVersion & "." & vbCrLf & _
                   "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                mycommand.Connection = myConn
                mycommand.CommandTimeout = 6000

                With mycommand
                    .CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                    .ExecuteNonQuery()
                End With

                'create copy table for explanation table
                With mycommand
                    ' Dropping the table first lets this step be rerun, and the copy table is left
                    ' in place afterwards. A separate table is needed because MySQL rejects a
                    ' DELETE whose subquery reads from the table being deleted from.
                    .CommandText = "DROP TABLE IF EXISTS `pellebexdb`.`explanation_copy`;" & _
                                    "CREATE TABLE `pellebexdb`.`explanation_copy` (" & _
                                  "`idtran` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                  "`bilang` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                  "`idexplanation` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                  "PRIMARY KEY (`idexplanation`)" & _
                                ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' Columns map by position: idtran, the row count as bilang, then
                    ' idexplanation. With ONLY_FULL_GROUP_BY off, idexplanation is taken from an
                    ' arbitrary row of each group. Only idtran values with two or more rows are
                    ' copied. For example, idtran 7 with explanation ids 10, 11 and 12 becomes (7,
                    ' 3, x), where x is one of those three ids.
                    .CommandText = "INSERT explanation_copy " & _
                                    "SELECT  idtran, count(*) bilang, idexplanation FROM explanation GROUP BY idtran " & _
                                    "HAVING bilang > 1;"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' Continuing the example, if x is 10 the rows with ids 11 and 12 are deleted,
                    ' leaving one row for idtran 7. An idtran with a single row never reaches the
                    ' copy table, so it is untouched. The NOT IN list covers every kept id across
                    ' all groups, not only the one for the same idtran.
                    .CommandText = "DELETE FROM explanation WHERE idtran IN (SELECT idtran FROM explanation_copy) AND idexplanation NOT IN (SELECT idexplanation FROM explanation_copy);"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    ' This must follow the delete, because a unique index on idtran cannot be
                    ' built while any idtran still has two rows; the ALTER would fail with a
                    ' duplicate-key error. Dropping and re-adding in one ALTER lets the index keep
                    ' the name FK_explanation_1.
                    .CommandText = "ALTER TABLE `pellebexdb`.`explanation` DROP INDEX `FK_explanation_1`,ADD UNIQUE `FK_explanation_1` USING BTREE(`idtran`);"
                    .ExecuteNonQuery()
                End With

                With mycommand
                    .CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                    .ExecuteNonQuery()
                End With


                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydt.Dispose()
            myAdapter.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Module
