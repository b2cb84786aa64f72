' Schema upgrades for the pellebexdb MySQL database, one public Sub per upgrade step, each run
' only after the user answers Yes to a confirmation box. Every step follows the same order on the
' shared connection myConn: a setup batch saves the session settings into @OLD_ user variables and
' relaxes them, the step's ALTER, CREATE or INSERT statements run, a second batch puts the saved
' settings back, and a success box is shown. On any exception the Catch calls
' RestoreSessionSettings and shows the error text, and Finally disposes the command and resets the
' cursor. Because the @OLD_ variables belong to the MySQL session, the setup batch, the restore
' batch and the Catch all depend on every step running on the same open connection.
Imports MySql.Data.MySqlClient

Partial Module ModuleDatabaseUpdates
    ''' <summary>
    ''' Adds six nullable VARCHAR(45) ID-number columns to client, each placed after the previous
    ''' one, so the final order is health_care, idno_philhealth, idno_pagibig, idno_driverslicense,
    ''' idno_pnp, idno_policeclearance, idno_postalid.
    ''' </summary>
    Public Sub DB_Update_Version4401_AddedPhilHealth()
        Dim cmd As New MySqlCommand
        Dim dtLocal As New DataTable
        Dim daLocal As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            ' Only a Yes answer runs the SQL. No skips straight to Finally, which still disposes
            ' the objects and resets the cursor, so declining changes nothing in the database.
            If MsgBox("Version 4.4.0.1 Add PhilHealth and other fields." & vbNewLine _
                      & "Continue? ", _
                      MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                ' DoEvents lets the form repaint with the wait cursor before the thread blocks on
                ' the long SQL calls below.
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                ' These methods never open or close myConn. ADO.NET requires an open connection
                ' for ExecuteNonQuery, so the caller must open it first.
                cmd.Connection = myConn
                ' CommandTimeout is in seconds, so 6000 allows each statement up to 100 minutes
                ' before the provider gives up.
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' This ALTER has no existence check. A second run fails with a duplicate column
                ' error, which the Catch shows after putting back the saved settings. It
                ' also needs the health_care column to exist, because the new columns are placed
                ' after it.
                cmd.CommandText = "ALTER TABLE `pellebexdb`.`client` ADD COLUMN `idno_philhealth` VARCHAR(45) AFTER `health_care`,ADD COLUMN `idno_pagibig` VARCHAR(45) AFTER `idno_philhealth`,ADD COLUMN `idno_driverslicense` VARCHAR(45) AFTER `idno_pagibig`,ADD COLUMN `idno_pnp` VARCHAR(45) AFTER `idno_driverslicense`,ADD COLUMN `idno_policeclearance` VARCHAR(45) AFTER `idno_pnp`,ADD COLUMN `idno_postalid` VARCHAR(45) AFTER `idno_policeclearance`;"
                cmd.ExecuteNonQuery()

                ' Restore batch for the success path. It reads the @OLD_ variables set by the
                ' setup batch, so it must run after that batch and on the same connection. If it
                ' were skipped, myConn would keep running later work with unique and foreign key
                ' checks off.
                cmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmd.ExecuteNonQuery()

                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            ' There is no transaction, so any statement that already ran stays applied. This call
            ' only returns the session settings to their saved values before the error is shown.
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            ' Finally runs on every exit path: success, a No answer, an exception, or an Exit Sub
            ' inside the Try.
            cmd.Dispose()
            dtLocal.Dispose()
            daLocal.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Adds an idproject column to signatories, placed after heading5, so that each signatory row
    ''' records a project.
    ''' </summary>
    Public Sub DB_Update_Version4501_SignatoriesPerProject()
        Dim cmd As New MySqlCommand
        Dim dtLocal As New DataTable
        Dim daLocal As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            If MsgBox("Version 4.5.0.1 Signatories Per Project." & vbNewLine _
                      & "Continue? ", _
                      MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' TINYINT UNSIGNED holds 0 to 255. NOT NULL DEFAULT 1 fills every existing row
                ' with 1 when the column is added. There is no existence check, so a second run
                ' fails with a duplicate column error, and the statement fails if heading5 is
                ' absent.
                cmd.CommandText = "ALTER TABLE `pellebexdb`.`signatories` ADD COLUMN `idproject` TINYINT UNSIGNED NOT NULL DEFAULT 1 AFTER `heading5`;"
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
            dtLocal.Dispose()
            daLocal.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Financial Statements/Reports' row into menu_options. This is the one step here
    ''' that looks for existing data first, so a repeat run stops with a message instead of
    ''' inserting a second row.
    ''' </summary>
    Public Sub DB_Update_Version4502_Add_FinancialReportsLP_Menu()
        Dim cmd As New MySqlCommand
        Dim dtLocal As New DataTable
        Dim daLocal As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim myDT As DataTable

        Try
            If MsgBox("Version 4.5.0.2 Add Financial Statements/Reports for QuaneBex Format." & vbNewLine _
                      & "Continue? ", _
                      MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                '//check if already exist
                cmd.CommandText = "SELECT * FROM menu_options WHERE menu_name='Financial Statements/Reports' LIMIT 1"
                ' The check runs before the setup batch and its USE statement, so the unqualified
                ' menu_options resolves against whatever default database myConn already has.
                ' LIMIT 1 means Fill returns zero or one row.
                daLocal.SelectCommand = cmd
                daLocal.Fill(dtLocal)
                myDT = dtLocal
                ' AndAlso keeps Rows(0) from being read when the table is empty. Appending ""
                ' turns a DBNull menu_name into an empty string, so the comparison cannot throw.
                ' Example: with no matching row, Count is 0, the test is False, and the insert
                ' goes ahead.
                If myDT.Rows.Count > 0 AndAlso "Financial Statements/Reports" = myDT.Rows(0)("menu_name") & "" Then
                    MsgBox("Financial Statements/Reports Already EXIST.", MsgBoxStyle.Information)
                    ' This exit comes before the setup batch, so there are no session settings to
                    ' restore. Finally still disposes the objects and resets the cursor.
                    Exit Sub
                End If
                ' This only clears the alias. The same table is still referenced by dtLocal and is
                ' disposed in Finally.
                myDT = Nothing

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' The ID column is left out, so the server assigns the next auto-increment value.
                ' NO_AUTO_VALUE_ON_ZERO has no effect here because no zero ID is supplied.
                cmd.CommandText = "INSERT INTO `pellebexdb`.`menu_options`(menu_name,description,accessibility) " & _
                                    "VALUES('Financial Statements/Reports','Financial Statements and Reports created for QuaneBex Provident Fund.','0');"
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
            dtLocal.Dispose()
            daLocal.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates two empty setup tables, other_assets and other_liabilities, with the same layout.
    ''' DROP TABLE IF EXISTS lets the step run again without error, but a repeat run discards every
    ''' row already stored in either table.
    ''' </summary>
    Public Sub DB_Update_Version4501_OtherAssetSetup()
        Dim cmd As New MySqlCommand
        Dim dtLocal As New DataTable
        Dim daLocal As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            If MsgBox("Version 4.5.0.1 Other Assets Setup." & vbNewLine _
                      & "Continue? ", _
                      MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' Layout: an auto-increment unsigned key, a required title with a unique index,
                ' ten nullable projectN_idgl4 unsigned ints, and ten nullable accountN
                ' varchar(100) columns. Because of the unique index, two rows cannot share a
                ' title. Only one row can keep the '' default, and a second identical title fails
                ' with a duplicate key error.
                cmd.CommandText = "DROP TABLE IF EXISTS `pellebexdb`.`other_assets`;" & _
                                    "CREATE TABLE  `pellebexdb`.`other_assets` (" & _
                                    "`idother_assets` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`other_assets_title` varchar(100) NOT NULL DEFAULT ''," & _
                                    "`project1_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project2_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project3_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project4_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project5_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project6_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project7_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project8_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project9_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project10_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`account1` varchar(100) DEFAULT NULL," & _
                                    "`account2` varchar(100) DEFAULT NULL," & _
                                    "`account3` varchar(100) DEFAULT NULL," & _
                                    "`account4` varchar(100) DEFAULT NULL," & _
                                    "`account5` varchar(100) DEFAULT NULL," & _
                                    "`account6` varchar(100) DEFAULT NULL," & _
                                    "`account7` varchar(100) DEFAULT NULL," & _
                                    "`account8` varchar(100) DEFAULT NULL," & _
                                    "`account9` varchar(100) DEFAULT NULL," & _
                                    "`account10` varchar(100) DEFAULT NULL," & _
                                    "PRIMARY KEY (`idother_assets`)," & _
                                    "UNIQUE KEY `Index_title` (`other_assets_title`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                cmd.ExecuteNonQuery()

                ' This batch runs as a separate ExecuteNonQuery. If it fails, other_assets has
                ' already been recreated and stays that way while the Catch restores the session.
                cmd.CommandText = "DROP TABLE IF EXISTS `pellebexdb`.`other_liabilities`;" & _
                                    "CREATE TABLE  `pellebexdb`.`other_liabilities` (" & _
                                    "`idother_liabilities` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`other_liabilities_title` varchar(100) NOT NULL DEFAULT ''," & _
                                    "`project1_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project2_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project3_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project4_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project5_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project6_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project7_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project8_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project9_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project10_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`account1` varchar(100) DEFAULT NULL," & _
                                    "`account2` varchar(100) DEFAULT NULL," & _
                                    "`account3` varchar(100) DEFAULT NULL," & _
                                    "`account4` varchar(100) DEFAULT NULL," & _
                                    "`account5` varchar(100) DEFAULT NULL," & _
                                    "`account6` varchar(100) DEFAULT NULL," & _
                                    "`account7` varchar(100) DEFAULT NULL," & _
                                    "`account8` varchar(100) DEFAULT NULL," & _
                                    "`account9` varchar(100) DEFAULT NULL," & _
                                    "`account10` varchar(100) DEFAULT NULL," & _
                                    "PRIMARY KEY (`idother_liabilities`)," & _
                                    "UNIQUE KEY `Index_title` (`other_liabilities_title`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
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
            dtLocal.Dispose()
            daLocal.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Recreates undivided_profits with the same column layout as other_assets, then seeds it with
    ''' two title rows.
    ''' </summary>
    Public Sub DB_Update_Version4502_UndividedProfitsSetup()
        Dim cmd As New MySqlCommand
        Dim dtLocal As New DataTable
        Dim daLocal As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            If MsgBox("Version 4.5.0.2 Undivided Profits Setup." & vbNewLine _
                      & "Continue? ", _
                      MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;USE pellebexdb;"
                cmd.ExecuteNonQuery()

                ' Dropping and recreating the table means the seed inserts below always run
                ' against an empty table whose auto-increment counter starts over. Any rows stored
                ' by an earlier run are lost.
                cmd.CommandText = "DROP TABLE IF EXISTS `pellebexdb`.`undivided_profits`;" & _
                                    "CREATE TABLE  `pellebexdb`.`undivided_profits` (" & _
                                    "`idundivided_profits` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`undivided_profits_title` varchar(100) NOT NULL DEFAULT ''," & _
                                    "`project1_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project2_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project3_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project4_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project5_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project6_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project7_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project8_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project9_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`project10_idgl4` int(10) unsigned DEFAULT NULL," & _
                                    "`account1` varchar(100) DEFAULT NULL," & _
                                    "`account2` varchar(100) DEFAULT NULL," & _
                                    "`account3` varchar(100) DEFAULT NULL," & _
                                    "`account4` varchar(100) DEFAULT NULL," & _
                                    "`account5` varchar(100) DEFAULT NULL," & _
                                    "`account6` varchar(100) DEFAULT NULL," & _
                                    "`account7` varchar(100) DEFAULT NULL," & _
                                    "`account8` varchar(100) DEFAULT NULL," & _
                                    "`account9` varchar(100) DEFAULT NULL," & _
                                    "`account10` varchar(100) DEFAULT NULL," & _
                                    "PRIMARY KEY (`idundivided_profits`)," & _
                                    "UNIQUE KEY `Index_title` (`undivided_profits_title`)" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                cmd.ExecuteNonQuery()

                ' Each insert supplies only the title, so every project and account column is
                ' NULL. With default auto-increment settings, BEGINNING gets ID 1 and CURRENT gets
                ' ID 2. The table was just recreated, so the unique title index cannot reject
                ' either insert. DISABLE/ENABLE KEYS are executable comments wrapped around the
                ' inserts.
                cmd.CommandText = "/*!40000 ALTER TABLE `undivided_profits` DISABLE KEYS */;" & _
                                "INSERT INTO `undivided_profits` (`undivided_profits_title`) VALUES ('UNDIVIDED PROFITS - BEGINNING');" & _
                                "INSERT INTO `undivided_profits` (`undivided_profits_title`) VALUES ('UNDIVIDED PROFITS - CURRENT');" & _
                                "/*!40000 ALTER TABLE `undivided_profits` ENABLE KEYS */;"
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
            dtLocal.Dispose()
            daLocal.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Redefines the email and password columns of users. Unlike the other steps, it declares only
    ''' the command object, and Finally disposes only that.
    ''' </summary>
    Public Sub DB_Update_Version5000_ModifiedUsersTable()
        Dim cmd As New MySqlCommand

        Try
            If MsgBox("Version 5.0.0.0 Modify Users Table." & vbNewLine _
                      & "Continue? ", _
                      MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                cmd.Connection = myConn
                cmd.CommandTimeout = 6000

                ' This setup batch has no USE statement, so the unqualified users table below
                ' resolves against myConn's current default database.
                cmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;/*!40101 SET NAMES utf8 */;/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;"
                cmd.ExecuteNonQuery()

                ' CHANGE keeps each column's name and replaces its definition: email becomes TEXT
                ' and password becomes CHAR(40), both latin1, NOT NULL with a '' default. The two
                ' ALTERs run as one batch. If the second fails, the first has already been
                ' applied. CHAR(40) is fixed-length, and MySQL strips trailing pad spaces when the
                ' value is read.
                cmd.CommandText = "ALTER TABLE `users` CHANGE `email` `email` TEXT CHARACTER SET latin1 COLLATE latin1_swedish_ci NOT NULL DEFAULT '';" & _
                                    "ALTER TABLE `users` CHANGE `password` `password` CHAR(40) CHARACTER SET latin1 COLLATE latin1_swedish_ci NOT NULL DEFAULT '';"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmd.ExecuteNonQuery()

                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            ' Same recovery as the other steps: the saved session settings go back before the
            ' message is shown, and the email change stays in place if only the password change
            ' failed.
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            ' The cursor is reset here on every path, including a No answer at the prompt.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Module
