' Applies three schema changes to the pellebexdb MySQL database, one per public method, each run
' only after the user answers Yes to a prompt. Every method follows the same sequence on the
' shared connection myConn: save the session's character set, unique-check, foreign-key-check and
' SQL-mode values while relaxing them, run the ALTER TABLE statements, then put the saved values
' back. The methods do not use each other's results. The two that add columns fail with a
' duplicate-column error on a second run, and the catch block reports it.
Partial Module ModuleDatabaseUpdates
    Public Sub DB_Update_Version4800_IRColumn()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            ' Answering No skips every statement, but the Finally block still disposes the objects
            ' and resets the cursor.
            If MsgBox("Version 4.8.0.0 Add Interest Receivable field." & vbNewLine & "Continue? ", vbYesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the thread blocks on the statements
                ' below.
                Application.DoEvents()

                cmd.Connection = myConn
                ' CommandTimeout is in seconds, so each statement may run for up to 6000 seconds
                ' before the command gives up.
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' DEFAULT 0 on a DATETIME is accepted only because of the relaxed SQL mode.
                ' interest_receivable is nullable with no default, so existing rows get NULL. The
                ' statement fails if hold_out_amount is missing or interest_receivable already
                ' exists.
                cmd.CommandText = "ALTER TABLE `pellebexdb`.`gl4` MODIFY COLUMN `date_created` DATETIME NOT NULL DEFAULT 0,MODIFY COLUMN `idusers` INTEGER UNSIGNED NOT NULL DEFAULT 0,ADD COLUMN `interest_receivable` INTEGER UNSIGNED AFTER `hold_out_amount`;"
                cmd.ExecuteNonQuery()

                ' Restores the values saved in the @OLD_ variables, and is reached only when the
                ' ALTER succeeded.
                cmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmd.ExecuteNonQuery()

                MsgBox("Update successful.")

            End If

        Catch ex As Exception
            ' A failed statement skips the restore batch, so the session may still hold the
            ' relaxed settings here. RestoreSessionSettings is called before the error text is
            ' shown.
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            dt.Dispose()
            da.Dispose()
            ' Runs for Yes, No and failure alike, so the wait cursor set above is cleared.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DB_Update_Version4800_Email_Adjusted()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            If MsgBox("Version 4.8.0.0 Adjust character length of email." & vbNewLine & "Continue? ", vbYesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' MODIFY replaces the whole column definition, so email becomes a nullable latin1
                ' column. Under the non-strict mode set above, existing values longer than 100
                ' characters are cut with a warning instead of failing the statement.
                cmd.CommandText = "ALTER TABLE `pellebexdb`.`client` MODIFY COLUMN `email` VARCHAR(100) CHARACTER SET latin1 COLLATE latin1_swedish_ci;"
                cmd.ExecuteNonQuery()


                cmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmd.ExecuteNonQuery()

                MsgBox("Update successful.")

            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            dt.Dispose()
            da.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DB_Update_Version4800_Add_Project_Collector()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            If MsgBox("Version 4.8.0.0 Add Project to Collector." & vbNewLine & "Continue? ", vbYesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' Five statements run in one command, in order. MySQL commits each ALTER TABLE on
                ' its own. If the third fails because group_area already has idproject, collector
                ' and client_type keep their new columns, and cluster and rank are left unchanged.
                ' Existing rows in each altered table get idproject = 1 from the default.
                cmd.CommandText = "ALTER TABLE `pellebexdb`.`collector` ADD COLUMN `idproject` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `idusers`;ALTER TABLE `pellebexdb`.`client_type` ADD COLUMN `idproject` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `client_type`;ALTER TABLE `pellebexdb`.`group_area` ADD COLUMN `idproject` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `idusers`;ALTER TABLE `pellebexdb`.`cluster` ADD COLUMN `idproject` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `idusers`;ALTER TABLE `pellebexdb`.`rank` ADD COLUMN `idproject` INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER `idusers`;"
                cmd.ExecuteNonQuery()


                cmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmd.ExecuteNonQuery()

                ' Shown only when all five ALTER statements succeeded, since any failure jumps to
                ' the catch block first.
                MsgBox("Update successful.")

            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            dt.Dispose()
            da.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Module
