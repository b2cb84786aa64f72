' Applies one-off MySQL schema and seed-data upgrades, one public Sub per step, each running only
' after the user answers Yes in a confirmation box. Every step sends batches through one
' MySqlCommand on the shared connection myConn. The first batch saves the session's character set,
' UNIQUE_CHECKS, FOREIGN_KEY_CHECKS and SQL_MODE into @OLD_ user variables and relaxes them. Then
' come the DDL or INSERT batches, and last a batch that copies the saved values back. Because the
' saved values are session user variables, the save, the change and the restore must run on the
' same connection in that order. On any exception the Catch calls RestoreSessionSettings and shows
' the message; the Subs never call one another.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO

Partial Module ModuleDatabaseUpdates
    '*************************************************************************************************
    '* Version 5.0.0.0 DB_Database_Upgrades start
    '************************************************************************************************* 
    Public Sub DB_Update_Version5000_AddUserEmail()
        ' Adds an email column to users. The command is created before the Try so that Finally can
        ' dispose it on every path, including when the user answers No and no SQL runs.
        Dim myCmd As New MySqlCommand
        Try
            ' Only a Yes answer runs anything. A No skips to Finally, which only disposes the
            ' command and resets the cursor.
            If MsgBox("Version 5.0.0.0 Add Users email." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                ' DoEvents lets the form repaint with the wait cursor before ExecuteNonQuery
                ' blocks the UI thread.
                Application.DoEvents()
                ' myConn must already be open, or ExecuteNonQuery throws and the Catch reports it.
                ' The @OLD_ variables saved below live on this connection's session.
                myCmd.Connection = myConn
                ' CommandTimeout is in seconds, so 6000 gives each batch up to 100 minutes, enough
                ' for an ALTER TABLE that copies a large table.
                myCmd.CommandTimeout = 6000
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;"
                ' If any later step throws, the Catch puts back the saved UNIQUE_CHECKS,
                ' FOREIGN_KEY_CHECKS and SQL_MODE before it reports the error.
                myCmd.ExecuteNonQuery()
                ' There is no schema prefix here, so `users` resolves against the connection's
                ' current default schema, which an earlier USE pellebexdb in this module would
                ' have set. The AFTER clause needs collector_change to exist, and a second run
                ' fails because email is already there. Existing rows take the DEFAULT, so NOT
                ' NULL holds without a separate update.
                myCmd.CommandText = "ALTER TABLE `users` ADD COLUMN `email` VARCHAR(100) NOT NULL DEFAULT '' AFTER `collector_change`;"
                ' MySQL commits DDL implicitly, so once this returns the new column stays even if
                ' the restore batch later fails.
                myCmd.ExecuteNonQuery()
                ' Reads back the values saved by the first batch. Without it, checks would stay
                ' off and the relaxed SQL_MODE would stay on the shared connection for every later
                ' query.
                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                ' Reached only when every batch has returned without an exception.
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            ' The exception is handled here, so the caller sees a normal return whether the update
            ' worked, failed or was declined.
            MsgBox(ex.Message)
        Finally
            ' Disposing the command does not close myConn, which other code keeps using.
            myCmd.Dispose()
            ' Reset in Finally so the wait cursor clears on success, on error and on a No answer
            ' alike.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DB_Update_Version5000_ClientPasswordModified()
        ' Turns the password column of both client and users into a 40-character latin1 CHAR
        ' column that accepts NULL, using the same confirm, save, change and restore sequence.
        Dim myCmd As New MySqlCommand
        Try
            If MsgBox("Version 5.0.0.0 Client Password Modify." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                myCmd.Connection = myConn
                myCmd.CommandTimeout = 6000
                ' Same save-and-relax batch as above. As in the email step there is no USE, so the
                ' unqualified names below depend on the connection's default schema.
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;"
                myCmd.ExecuteNonQuery()
                'client password
                myCmd.CommandText = "ALTER TABLE `client` CHANGE `password` `password` CHAR(40) CHARACTER SET latin1 COLLATE " & _
                    "latin1_swedish_ci NULL DEFAULT NULL;" & _
                    "ALTER TABLE `users` CHANGE `password` `password` CHAR(40) CHARACTER SET latin1 COLLATE " & _
                    "latin1_swedish_ci NULL;"
                ' Both ALTERs go in one batch and each commits on its own, so if the users change
                ' fails, client has already been changed. client gets an explicit NULL default,
                ' while users only becomes nullable. With strict mode off for the session, values
                ' longer than 40 characters are cut with a warning rather than failing the ALTER.
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    '*************************************************************************************************
    '* Version 5.0.0.0 DB_Database_Upgrades End
    '*************************************************************************************************

    '********************
    'Version 4.5.0.2
    '********************
    Public Sub DB_Update_Version4502_ConsolidatedInterface()
        ' Builds the consolidated reporting tables: a fixed list of top-level groups, the
        ' consolidated lines under them, and a detail table that maps a project's GL4 account to a
        ' consolidated line.
        Dim myCmd As New MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Try
            If MsgBox("Version 4.5.0.2 Consolidated Interface." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                myCmd.Connection = myConn
                myCmd.CommandTimeout = 6000
                ' USE changes the default schema of the shared connection and nothing here
                ' switches it back. The unqualified table names below resolve against pellebexdb
                ' because of it.
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                                    "USE pellebexdb;"
                myCmd.ExecuteNonQuery()
                'table consolidated_level1
                myCmd.CommandText = "DROP TABLE IF EXISTS `pellebexdb`.`consolidated_level1`;" & _
                                    "CREATE TABLE  `pellebexdb`.`consolidated_level1` (" & _
                                    "`idconsolidated_level1` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`gl1_name` varchar(45) NOT NULL DEFAULT ''," & _
                                    "PRIMARY KEY (`idconsolidated_level1`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                ' DROP before CREATE makes this first table rebuildable on a re-run, discarding
                ' its rows so that its auto-increment ids restart.
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40000 ALTER TABLE `consolidated_level1` DISABLE KEYS */;" & _
                                    "INSERT INTO `consolidated_level1` (`gl1_name`) VALUES" & _
                                    " ('ASSETS')," & _
                                    "('LIABILITIES')," & _
                                    "('FUND CONTRIBUTIONS')," & _
                                    "('EQUITY')," & _
                                    "('INCOME')," & _
                                    "('EXPENSES');" & _
                                    "/*!40000 ALTER TABLE `consolidated_level1` ENABLE KEYS */;"
                ' On the freshly created table, with the default auto_increment step of 1, the six
                ' rows get ids 1 to 6 in listing order: ASSETS is 1 and EXPENSES is 6.
                ' NO_AUTO_VALUE_ON_ZERO has no effect here because no id value is supplied.
                myCmd.ExecuteNonQuery()
                'table consolidated
                myCmd.CommandText = "CREATE TABLE  `pellebexdb`.`consolidated` (" & _
                                    "`idconsolidated` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`idconsolidated_level1` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`consolidated_title` varchar(100) NOT NULL DEFAULT ''," & _
                                    "`title_order` int(10) unsigned DEFAULT NULL," & _
                                    "PRIMARY KEY (`idconsolidated`)," & _
                                    "UNIQUE KEY `Index_2` (`consolidated_title`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                ' There is no DROP or IF NOT EXISTS here, so this CREATE throws when consolidated
                ' already exists. By then consolidated_level1 has already been dropped and
                ' reseeded, because each DDL statement commits. Index_2 allows each
                ' consolidated_title only once across all groups. idconsolidated_level1 carries no
                ' foreign key.
                myCmd.ExecuteNonQuery()
                'table consolidated_detail
                myCmd.CommandText = "CREATE TABLE  `pellebexdb`.`consolidated_detail` (" & _
                                    "`idconsolidated_detail` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`idconsolidated` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`idproject` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`idgl4` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`gl4_code` varchar(45) NOT NULL DEFAULT ''," & _
                                    "`gl4_name` varchar(100) NOT NULL DEFAULT ''," & _
                                    "PRIMARY KEY (`idconsolidated_detail`)," & _
                                    "UNIQUE KEY `Index_unique_detail` (`idproject`,`idgl4`)," & _
                                    "KEY `FK_consolidated_detail_1` (`idconsolidated`)," & _
                                    "CONSTRAINT `FK_consolidated_detail_1` FOREIGN KEY (`idconsolidated`) REFERENCES `consolidated` (`idconsolidated`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                ' Created after consolidated, which its FOREIGN KEY references. The unique key on
                ' (idproject, idgl4) lets a project's GL4 account sit under at most one
                ' consolidated line, so a second insert for the same pair is rejected. gl4_code
                ' and gl4_name are copies with no key to their source, so they keep the values
                ' written at insert time.
                myCmd.ExecuteNonQuery()

                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
            dt.Dispose()
            da.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DB_Update_Version4503_DueFrom()
        ' Adds the duefrom table, where each row pairs a due-from GL4 account with a due-to GL4
        ' account for one project.
        Dim myCmd As New MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Try
            If MsgBox("Version 4.5.0.3 Due From Interface." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                myCmd.Connection = myConn
                myCmd.CommandTimeout = 6000
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                                    "USE pellebexdb;"
                myCmd.ExecuteNonQuery()
                'duefrom
                myCmd.CommandText = "CREATE TABLE  `pellebexdb`.`duefrom` (" & _
                                    "`idduefrom` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`idproject` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`idgl4_duefrom` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`gl4_code_duefrom` varchar(45) NOT NULL DEFAULT ''," & _
                                    "`gl4_name_duefrom` varchar(100) NOT NULL DEFAULT ''," & _
                                    "`idgl4_dueto` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`gl4_code_dueto` varchar(45) NOT NULL DEFAULT ''," & _
                                    "`gl4_name_dueto` varchar(100) NOT NULL DEFAULT ''," & _
                                    "PRIMARY KEY (`idduefrom`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                ' Only the primary key is unique, so one project can hold any number of pairs,
                ' including repeated ones. Each side stores the GL4 id together with copies of its
                ' code and name. With no IF NOT EXISTS, a second run fails here and the Catch path
                ' runs.
                myCmd.ExecuteNonQuery()

                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
            dt.Dispose()
            da.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    '
    'Version 4.6.0.0
    '
    Public Sub DB_Update_Version4600_Individual_Holdout()
        ' Redefines forward_balance in account_register and adds a holdout amount directly after
        ' it.
        Dim myCmd As New MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Try
            If MsgBox("Version 4.6.0.0 Individual Hold-Out." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                myCmd.Connection = myConn
                myCmd.CommandTimeout = 6000
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                                    "USE pellebexdb;"
                ' The USE and the fully qualified table name below both point at pellebexdb.
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "ALTER TABLE `pellebexdb`.`account_register` MODIFY COLUMN `forward_balance` DECIMAL(12,2) NOT NULL," & _
                    "ADD COLUMN `holdout` DECIMAL(12,2) NOT NULL DEFAULT 0 AFTER `forward_balance`;"
                ' DECIMAL(12,2) holds 12 digits with two after the point, so the largest value is
                ' 9999999999.99. Existing values with more decimals are rounded, for example
                ' 1234.567 becomes 1234.57. Without strict mode, any NULLs in forward_balance
                ' become 0 under NOT NULL, with warnings, instead of stopping the ALTER. Existing
                ' rows get holdout 0.00.
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
            dt.Dispose()
            da.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DB_Update_Version6000_MenuOptionVerification()
        ' Seeds three Account Verification rows into menu_options, each with accessibility 1.
        Dim myCmd As New MySqlCommand
        Try
            If MsgBox("Version 4.6.0.0 Menu Options Account Verification." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                myCmd.Connection = myConn
                myCmd.CommandTimeout = 6000
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                                    "USE pellebexdb;"
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                                    "INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES" & _
                                    " ('Account Verification - 3','Account Verification - 3.\r\n',1)," & _
                                    "('Account Verification - 4','Account Verification - 4.\r\n',1)," & _
                                    "('Account Verification - 5','Account Verification - 5.\r\n',1);" & _
                                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                ' A VB string does not interpret \r\n, so those characters reach MySQL as
                ' backslash sequences. MySQL turns them into a carriage return and a line feed
                ' because the session SQL_MODE lacks NO_BACKSLASH_ESCAPES. Nothing here checks for
                ' existing rows, so a second run inserts them again unless a key on menu_options
                ' rejects them.
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub DB_Update_Version6000_MenuOptionFinancialStatements()
        ' Seeds a single Financial Statements row into menu_options, with accessibility 0 where
        ' the verification rows use 1.
        Dim myCmd As New MySqlCommand
        Try
            If MsgBox("Version 4.6.0.0 Menu Options Financial Statements." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = vbYes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                myCmd.Connection = myConn
                myCmd.CommandTimeout = 6000
                myCmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                                    "USE pellebexdb;"
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                                    "INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES" & _
                                    " ('Financial Statements','Consolidated Financial Statements.\r\n',0);" & _
                                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                ' The stored description ends in a carriage return and a line feed, as with the
                ' verification rows. The DISABLE KEYS and ENABLE KEYS wrappers are versioned
                ' comments too, so servers below that version skip them and run only the INSERT.
                myCmd.ExecuteNonQuery()
                myCmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                myCmd.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Module
