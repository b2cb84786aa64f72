' Applies one-off schema and data updates to the pellebexdb MySQL database, one public Sub per
' update, each confirmed by the user before it touches the shared connection myConn. Every Sub
' runs the same sequence: a first batch saves the session's character set, unique-check,
' foreign-key-check and SQL mode values into @OLD_ user variables and relaxes them, then the Sub's
' own statements run, then a last batch restores the values from those variables. Those variables
' belong to the MySQL session, so both batches must run on the same open connection, in that
' order. On any exception RestoreSessionSettings is called and the message shown.
Imports MySql.Data.MySqlClient

Partial Module ModuleDatabaseUpdates
    ''' <summary>
    ''' Clears gl4.short_name and gl3.gl3_code_level on every row, since neither UPDATE has a WHERE
    ''' clause. The nulled gl3 column is the one DB_Update_Version4291_GL3rdLevelIndex puts a unique
    ''' index on, and a MySQL unique index accepts any number of NULLs.
    ''' </summary>
    Public Sub DB_Update_Version4291_ShortNameToNull()
        Dim cmdMys As New MySqlCommand
        Try
            ' Answering No skips all database work; only the Finally block runs, disposing the
            ' unused command and resetting the cursor.
            Dim ANS As MsgBoxResult = MsgBox("Version 4.2.9.1 Set Short Name to Null." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' DoEvents lets the form repaint with the wait cursor before the statements below
                ' block the UI thread.
                Application.DoEvents()
                ' The command does not open the connection, so myConn must already be open when an
                ' update Sub is called.
                cmdMys.Connection = myConn
                ' CommandTimeout is in seconds, so 100 * 60 gives 6000 seconds, or 100 minutes,
                ' for each batch to finish on large tables.
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()
                ' Rerunning gives the same result, since every short name is simply set to NULL
                ' again.
                cmdMys.CommandText = "UPDATE gl4 set short_name=null"
                cmdMys.ExecuteNonQuery()
                cmdMys.CommandText = "UPDATE gl3 set gl3_code_level=null"
                cmdMys.ExecuteNonQuery()

                ' Puts back the session settings saved above. If an earlier statement throws, the
                ' Catch puts them back instead.
                cmdMys.CommandText = _
                 "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                 "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                 "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                 "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                 "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                 "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                 "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                ' The @OLD_ values read here are the ones the first batch stored in this same
                ' session; on a different connection these variables would hold no saved values.
                cmdMys.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            ' Runs for an exception from any step, including the first batch itself, so it can run
            ' before all the @OLD_ values were stored.
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed; the shared myConn is left as it is for the next
            ' update.
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Adds a nullable VARCHAR(10) trans_code column to gl4 with a unique index. If the column
    ''' already exists, the user may drop and recreate it, which discards every value it held.
    ''' </summary>
    Public Sub DB_Update_Version4294_TransCode()
        Dim cmdMys As New MySqlCommand
        Try
            Dim ANS As MsgBoxResult = MsgBox("Version 4.2.9.4 Add Trans Code on GL detailed account." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                cmdMys.Connection = myConn
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                    "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                    "/*!40101 SET NAMES utf8 */;" & _
                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                    "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()
                'CHECK IF COLUMN ALREADY EXISTS
                If CheckIfExists_Column("gl4", "trans_code") Then
                    ' MsgBoxStyle.DefaultButton2 makes No the default, so pressing Enter keeps the
                    ' existing column and its data.
                    Dim ANS2 As MsgBoxResult = MsgBox("Trans Code exist!" & vbNewLine & _
                                                      "Would you like to DELETE and RECREATE it?", _
                                                      MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
                    ' On No nothing is changed and no success message appears, but the restore
                    ' batch below still runs.
                    If ANS2 = MsgBoxResult.Yes Then
                        cmdMys.CommandText = _
                            "/*!40000 ALTER TABLE `gl4` DISABLE KEYS */;" & _
                            "ALTER TABLE `pellebexdb`.`gl4` DROP COLUMN `trans_code`;" & _
                            "/*!40000 ALTER TABLE `gl4` ENABLE KEYS */;"
                        ' MySQL removes an index whose only column is dropped, so Index_trans_code
                        ' goes with the column and the ADD UNIQUE below does not clash with the
                        ' old index name.
                        cmdMys.ExecuteNonQuery()
                        'CREATE COLUMN
                        cmdMys.CommandText = _
                            "/*!40000 ALTER TABLE `gl4` DISABLE KEYS */;" & _
                            "ALTER TABLE `pellebexdb`.`gl4` ADD COLUMN `trans_code` VARCHAR(10)," & _
                            "ADD UNIQUE `Index_trans_code`(`trans_code`);" & _
                            "/*!40000 ALTER TABLE `gl4` ENABLE KEYS */;"
                        ' The new column is NULL on every row and the unique index accepts many
                        ' NULLs, so the index builds whatever the table holds; from then on two
                        ' gl4 rows given the same non-null code are rejected.
                        cmdMys.ExecuteNonQuery()
                        MsgBox("Update successful.")
                    End If
                Else
                    ' Same DDL as the recreate branch, run when CheckIfExists_Column reports no
                    ' trans_code column on gl4.
                    cmdMys.CommandText = _
                        "/*!40000 ALTER TABLE `gl4` DISABLE KEYS */;" & _
                        "ALTER TABLE `pellebexdb`.`gl4` ADD COLUMN `trans_code` VARCHAR(10)," & _
                        "ADD UNIQUE `Index_trans_code`(`trans_code`);" & _
                        "/*!40000 ALTER TABLE `gl4` ENABLE KEYS */;"
                    cmdMys.ExecuteNonQuery()
                    MsgBox("Update successful.")
                End If

                ' Runs after either branch, including when the user declined to recreate the
                ' column.
                cmdMys.CommandText = _
                 "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                 "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                 "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                 "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                 "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                 "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                 "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmdMys.ExecuteNonQuery()
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the unique index index_3rdlevel on gl3.gl3_code_level: drops Index_5 and any
    ''' earlier index_3rdlevel, turns empty codes into NULL, then adds the index, so a rerun does
    ''' not fail on an existing index name.
    ''' </summary>
    Public Sub DB_Update_Version4291_GL3rdLevelIndex()
        Dim cmdMys As New MySqlCommand
        Try
            Dim ANS As MsgBoxResult = MsgBox("Version 4.2.9.1 Add GL 3rd Level Index." & vbNewLine & _
                                             "Creating new index for GL 3rd Level." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                cmdMys.Connection = myConn
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                    "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                    "/*!40101 SET NAMES utf8 */;" & _
                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                    "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()

                ' MySQL index names are not case-sensitive, so the check for index_5 matches the
                ' `Index_5` dropped below.
                If CheckIfExists_Index("gl3", "index_5") Then
                    cmdMys.CommandText = _
                         "/*!40000 ALTER TABLE `gl3` DISABLE KEYS */;" & _
                         "ALTER TABLE `pellebexdb`.`gl3` DROP INDEX `Index_5`;" & _
                         "/*!40000 ALTER TABLE `gl3` ENABLE KEYS */;"
                    cmdMys.ExecuteNonQuery()
                End If
                ' Dropping an existing index_3rdlevel first keeps a rerun from failing with a
                ' duplicate key name on the ADD UNIQUE below.
                If CheckIfExists_Index("gl3", "index_3rdlevel") Then
                    cmdMys.CommandText = _
                         "/*!40000 ALTER TABLE `gl3` DISABLE KEYS */;" & _
                         "ALTER TABLE `pellebexdb`.`gl3` DROP INDEX `index_3rdlevel`;" & _
                         "/*!40000 ALTER TABLE `gl3` ENABLE KEYS */;"
                    cmdMys.ExecuteNonQuery()
                End If
                ' Needed before the unique index: several rows holding '' count as duplicates,
                ' while several NULLs do not. Example: codes '', '', 'A' become NULL, NULL, 'A'
                ' and the index builds; codes 'A', 'A' stay as they are and ADD UNIQUE fails into
                ' the Catch, after both drops have already taken effect.
                cmdMys.CommandText = "UPDATE `pellebexdb`.`gl3` SET gl3_code_level=NULL " & _
                                     "WHERE gl3_code_level='';"
                cmdMys.ExecuteNonQuery()
                cmdMys.CommandText = _
                         "/*!40000 ALTER TABLE `gl3` DISABLE KEYS */;" & _
                         "ALTER TABLE `pellebexdb`.`gl3` ADD UNIQUE `index_3rdlevel`(`gl3_code_level`);" & _
                         "/*!40000 ALTER TABLE `gl3` ENABLE KEYS */;"
                cmdMys.ExecuteNonQuery()

                cmdMys.CommandText = _
                    "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmdMys.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Adds two menu_options rows, 'Loan Application - Housing' and 'Loan Application - Modified
    ''' Diminishing', both with accessibility 1. Nothing checks whether they already exist, so each
    ''' confirmed run inserts them again unless a constraint on menu_options rejects the duplicates.
    ''' </summary>
    Public Sub DB_Update_Version4300_MenuOptionLoanHousing()
        Dim cmdMys As New MySqlCommand
        Try
            Dim ANS As MsgBoxResult = MsgBox("Version 4.3.0.0 Menu Options -Loan Application Housing." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                cmdMys.Connection = myConn
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                    "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                    "/*!40101 SET NAMES utf8 */;" & _
                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                    "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()

                ' VB does not treat \r\n inside a string as escapes, so the backslashes reach
                ' MySQL, which reads them as carriage return and newline because the SQL mode set
                ' above does not include NO_BACKSLASH_ESCAPES.
                cmdMys.CommandText = _
                    "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                    "INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES " & _
                    "('Loan Application - Housing','Loan application for housing loan.\r\n',1);" & _
                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                ' Each insert is its own call with no transaction, so if the second one fails the
                ' first row stays in menu_options.
                cmdMys.ExecuteNonQuery()

                cmdMys.CommandText = _
                    "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                    "INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES " & _
                    "('Loan Application - Modified Diminishing','Loan application for modified diminishing balance.\r\n',1);" & _
                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                cmdMys.ExecuteNonQuery()

                cmdMys.CommandText = _
                    "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmdMys.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Adds one menu_options row, 'Loan Application - Car', with accessibility 1, in the same way
    ''' as the housing update and likewise without a duplicate check.
    ''' </summary>
    Public Sub DB_Update_Version4301_MenuOptionLoanCar()
        Dim cmdMys As New MySqlCommand
        Try
            Dim ANS As MsgBoxResult = MsgBox("Version 4.3.0.1 Menu Options -Loan Application Car." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                cmdMys.Connection = myConn
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                    "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                    "/*!40101 SET NAMES utf8 */;" & _
                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                    "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()

                cmdMys.CommandText = _
                    "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                    "INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES " & _
                    "('Loan Application - Car','Loan application for Car loan.\r\n',1);" & _
                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                ' The stored description ends in a carriage return and newline, since MySQL
                ' decodes the \r\n escapes in the literal.
                cmdMys.ExecuteNonQuery()


                cmdMys.CommandText = _
                    "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmdMys.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates the trandet_explanation table, which holds an explanation of up to 150 characters
    ''' keyed by idtrandet.
    ''' </summary>
    Public Sub DB_Update_Version4302_ItemExplanation()
        Dim cmdMys As New MySqlCommand
        Try
            Dim ANS As MsgBoxResult = MsgBox("Version 4.3.0.2 Item Explanation." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                cmdMys.Connection = myConn
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                    "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                    "/*!40101 SET NAMES utf8 */;" & _
                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                    "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()

                ' There is no IF NOT EXISTS, so a second run raises a table-exists error that the
                ' Catch shows after putting back the session settings. The unique key on
                ' idtrandet allows at most one explanation row per idtrandet. Both columns are NOT
                ' NULL with defaults of 0 and ''.
                cmdMys.CommandText = _
                    "/*!40000 ALTER TABLE `menu_options` DISABLE KEYS */;" & _
                    "CREATE TABLE  `pellebexdb`.`trandet_explanation` (" & _
                    "`idtrandet_explanation` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                    "`idtrandet` int(10) unsigned NOT NULL DEFAULT '0'," & _
                    "`explanation` varchar(150) NOT NULL DEFAULT ''," & _
                    "PRIMARY KEY (`idtrandet_explanation`)," & _
                    "UNIQUE KEY `Index_2` (`idtrandet`)" & _
                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & _
                    "/*!40000 ALTER TABLE `menu_options` ENABLE KEYS */;"
                ' CHARSET=latin1 means explanation text sent over the utf8 session is converted to
                ' latin1 when stored, so characters with no latin1 form cannot be kept as typed.
                cmdMys.ExecuteNonQuery()

                cmdMys.CommandText = _
                    "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmdMys.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces trandet_not_found with a fresh, empty table that includes lastname and midname
    ''' columns. Because the old table is dropped first, any rows it held are lost on every
    ''' confirmed run.
    ''' </summary>
    Public Sub DB_Update_Version4304_Billing_Not_Found_Client()
        Dim cmdMys As New MySqlCommand
        Try
            Dim ANS As MsgBoxResult = MsgBox("Version 4.3.0.4 Add last name, middle name " & vbNewLine & _
                                             "to Not Found Table." & vbNewLine & _
                                             "Continue? ", MsgBoxStyle.YesNo, "Database Update")
            If ANS = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                cmdMys.Connection = myConn
                cmdMys.CommandTimeout = 100 * 60
                'USING pellebexdb database
                cmdMys.CommandText = _
                    "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                    "/*!40101 SET NAMES utf8 */;" & _
                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                    "USE pellebexdb;"
                cmdMys.ExecuteNonQuery()

                ' Every column but the key allows NULL with no other default, so inserts may leave
                ' any of them out. payment is DECIMAL(12,2): 12 digits with 2 after the point, so
                ' the largest value is 9999999999.99. idgl4 is stored as text, not as a number.
                cmdMys.CommandText = _
                    "DROP TABLE IF EXISTS `pellebexdb`.`trandet_not_found`;" & _
                    "CREATE TABLE  `pellebexdb`.`trandet_not_found` (" & _
                    "`idtrandet_not_found` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                    "`idtran` int(10) unsigned DEFAULT NULL," & _
                    "`code` varchar(45) DEFAULT NULL," & _
                    "`firstname` varchar(45) DEFAULT NULL," & _
                    "`payment` decimal(12,2) DEFAULT NULL," & _
                    "`lastname` varchar(45) DEFAULT NULL," & _
                    "`midname` varchar(45) DEFAULT NULL," & _
                    "`idgl4` varchar(45) DEFAULT NULL," & _
                    "`transcode` varchar(45) DEFAULT NULL," & _
                    "`added` tinyint(1) DEFAULT NULL," & _
                    "PRIMARY KEY (`idtrandet_not_found`)" & _
                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                ' DROP and CREATE go in one batch; if CREATE fails after the DROP has run, the
                ' table stays gone until the update is run again.
                cmdMys.ExecuteNonQuery()


                cmdMys.CommandText = _
                    "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                cmdMys.ExecuteNonQuery()
                MsgBox("Update successful.")
            End If
        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            cmdMys.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Module
