' Schema updates for the pellebexdb MySQL database, each started by the user and each run on the
' shared connection myConn. Every public update asks a Yes/No question and runs nothing if the
' answer is No. On Yes it runs three batches in order: save the session settings into @OLD_ user
' variables and relax checks, apply the change, then put the settings back. When any step throws,
' the Catch calls RestoreSessionSettings, which reads those same @OLD_ variables on myConn, and
' then shows the error text. The updates do not check whether they were already applied, so a
' second run of most of them stops at its first statement that meets an existing object.
Imports MySql.Data.MySqlClient

Partial Module ModuleDatabaseUpdates

    ''' <summary>
    ''' Adds the damayan_member flag to client. With NOT NULL DEFAULT 0, every existing client row
    ''' reads as false. A second run fails because the column already exists, and the error is shown
    ''' to the user.
    ''' </summary>
    Public Sub DB_Update_Version4176_DamayanMember()
        Dim sqlcmd As New MySqlCommand
        Try
            ' A No answer skips the whole body, so there is no update and no message, and only the
            ' Finally runs.
            If MsgBox("Version 4.1.7.6. Damayan Member." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                ' myConn is used as it is and is never opened here. A closed connection makes the
                ' first ExecuteNonQuery throw, and the Catch handles it.
                sqlcmd.Connection = myConn

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                ' This batch must run before either restore, because the @OLD_ variables exist
                ' only in myConn's session after it runs.
                sqlcmd.ExecuteNonQuery()

                ' ALTER TABLE commits on its own in MySQL, so the column stays even if a later
                ' step fails.
                sqlcmd.CommandText = "ALTER TABLE `pellebexdb`.`client` ADD COLUMN `damayan_member` BOOLEAN NOT NULL DEFAULT 0;"
                sqlcmd.ExecuteNonQuery()

                ' Puts back the saved session values. If an earlier step throws, the Catch puts
                ' them back instead.
                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                ' Shown only after all three batches have run without an exception.
                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            ' Restores first so that myConn is not left with checks off, and only then blocks on
            ' the message box.
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, whether Yes, No or a failure.
            sqlcmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Changes column_interface: idgl4 becomes a nullable unsigned integer, and the check_num and
    ''' third_level flags and a nullable idgl3 column are added. Index_2 is dropped.
    ''' </summary>
    Public Sub DB_Update_Version4186_ReportColumnInterface()
        Dim sqlcmd As New MySqlCommand
        Try
            If MsgBox("Version 4.1.8.6. Report Column Interface." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                sqlcmd.Connection = myConn

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                sqlcmd.ExecuteNonQuery()

                ' The four ALTER statements run one after another in a single batch. Each one
                ' commits as it completes, so a failure partway through leaves the earlier ones
                ' applied. A rerun then fails at the first statement that clashes. MODIFY COLUMN
                ' without NOT NULL lets idgl4 hold NULL.
                sqlcmd.CommandText = "ALTER TABLE `pellebexdb`.`column_interface` MODIFY COLUMN `idgl4` INTEGER UNSIGNED;" & _
                    "ALTER TABLE `pellebexdb`.`column_interface` ADD COLUMN `check_num` BOOLEAN NOT NULL DEFAULT 0," & _
                    "ADD COLUMN `third_level` BOOLEAN NOT NULL DEFAULT 0;" & _
                    "ALTER TABLE `pellebexdb`.`column_interface` ADD COLUMN `idgl3` INTEGER UNSIGNED;" & _
                    "ALTER TABLE `pellebexdb`.`column_interface` DROP INDEX `Index_2`;"
                ' Executes all four ALTER statements from the batch above in order.
                sqlcmd.ExecuteNonQuery()

                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            sqlcmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the stored procedure proc_check_third_level in pellebexdb.
    ''' </summary>
    Public Sub DB_Update_Version4186_SubAccountStoredProc()
        Dim sqlcmd As New MySqlCommand
        Try
            If MsgBox("Version 4.1.8.6. Sub-Account Stored Procedure." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                sqlcmd.Connection = myConn

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                sqlcmd.ExecuteNonQuery()

                ' Dropping the procedure before creating it lets this update run again without an
                ' error. The procedure sets ACCOUNT_EXIST to 1 when some gl4 row matches both
                ' idgl3_in and idgl4_in, and to 0 otherwise. For example, the inputs '10' and
                ' '1001' give 1 only if a gl4 row has idgl3 = '10' and idgl4 = '1001'.
                sqlcmd.CommandText = "DROP PROCEDURE IF EXISTS `pellebexdb`.`proc_check_third_level`;" & _
                "CREATE PROCEDURE `pellebexdb`.`proc_check_third_level`(IN idgl3_in VARCHAR(20), IN idgl4_in VARCHAR(20), OUT ACCOUNT_EXIST INT) " & _
                "BEGIN " & _
                    "IF EXISTS(SELECT * FROM gl4 WHERE idgl3=idgl3_in AND idgl4=idgl4_in) " & _
                    "THEN " & _
                    "SELECT 1 INTO ACCOUNT_EXIST;" & _
                    "Else " & _
                    "SELECT 0 INTO ACCOUNT_EXIST;" & _
                    "END IF;" & _
                "END;"
                ' Both the DROP and the CREATE are sent as one command, so the semicolons inside
                ' the procedure body need no separate delimiter handling here.
                sqlcmd.ExecuteNonQuery()

                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            sqlcmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the events feature: seven tables, an EVENTS row in access and a BA row in doc_type. The
    ''' tables are created parents first, so every REFERENCES clause names a table that already
    ''' exists.
    ''' </summary>
    Public Sub DB_Update_Version4187_Events()
        Dim sqlcmd As New MySqlCommand
        Try
            If MsgBox("Version 4.1.8.7. Events." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                sqlcmd.Connection = myConn

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                sqlcmd.ExecuteNonQuery()

                ' events is the parent that attendance, candidates and ballots all point to
                ' through idevents.
                sqlcmd.CommandText = "CREATE TABLE `pellebexdb`.`events` (" & _
                  "`idevents` INTEGER UNSIGNED NOT NULL AUTO_INCREMENT," & _
                  "`events_desc` VARCHAR(45) NOT NULL DEFAULT ''," & _
                  "`events_date` DATE NOT NULL DEFAULT 0," & _
                  "`events_notes` VARCHAR(300)," & _
                  "PRIMARY KEY(`idevents`)" & _
                ")" & _
                "ENGINE = InnoDB;"
                sqlcmd.ExecuteNonQuery()


                ' The unique key on precinct allows one row per precinct code. Inserting a code
                ' that already exists fails.
                sqlcmd.CommandText = "CREATE TABLE  `pellebexdb`.`events_precinct` (" & _
                "`idevents_precinct` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                "`precinct` varchar(5) NOT NULL DEFAULT ''," & _
                "PRIMARY KEY (`idevents_precinct`)," & _
                "UNIQUE KEY `Index_2` (`precinct`)" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                sqlcmd.ExecuteNonQuery()

                ' Index_5 on (idevents, idclient) lets a client attend a given event at most once.
                ' The three foreign keys tie each attendance row to an event, a precinct and a
                ' client row.
                sqlcmd.CommandText = "CREATE TABLE  `pellebexdb`.`events_attendance` (" & _
                "`idevents_attendance` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                "`idevents` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`idevents_precinct` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`idclient` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "PRIMARY KEY (`idevents_attendance`)," & _
                "UNIQUE KEY `Index_5` (`idevents`,`idclient`)," & _
                "KEY `FK_events_attendance_2` (`idevents_precinct`)," & _
                "KEY `FK_events_attendance_3` (`idclient`)," & _
                "KEY `FK_events_attendance_1` (`idevents`) USING BTREE," & _
                "CONSTRAINT `FK_events_attendance_1` FOREIGN KEY (`idevents`) REFERENCES `events` (`idevents`)," & _
                "CONSTRAINT `FK_events_attendance_2` FOREIGN KEY (`idevents_precinct`) REFERENCES `events_precinct` (`idevents_precinct`)," & _
                "CONSTRAINT `FK_events_attendance_3` FOREIGN KEY (`idclient`) REFERENCES `client` (`idclient`)" & _
                ") ENGINE=InnoDB AUTO_INCREMENT=5 DEFAULT CHARSET=latin1;"
                sqlcmd.ExecuteNonQuery()

                ' Position names are unique, so each name maps to exactly one
                ' idevents_candidate_position.
                sqlcmd.CommandText = "CREATE TABLE  `pellebexdb`.`events_candidate_position` (" & _
                "`idevents_candidate_position` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                "`candidate_position` varchar(45) NOT NULL DEFAULT ''," & _
                "PRIMARY KEY (`idevents_candidate_position`)," & _
                "UNIQUE KEY `Index_2` (`candidate_position`)" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                sqlcmd.ExecuteNonQuery()

                ' Index_2 on (idevents, idclient) lets a client stand as a candidate at most once
                ' per event, whatever the position.
                sqlcmd.CommandText = "CREATE TABLE  `pellebexdb`.`events_election_candidates` (" & _
                "`idevents_election_candidates` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                "`idevents` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`idclient` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`idevents_candidate_position` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "PRIMARY KEY (`idevents_election_candidates`)," & _
                "UNIQUE KEY `Index_2` (`idevents`,`idclient`)," & _
                "KEY `FK_events_election_candidates_2` (`idevents_candidate_position`)," & _
                "CONSTRAINT `FK_events_election_candidates_2` FOREIGN KEY (`idevents_candidate_position`) REFERENCES `events_candidate_position` (`idevents_candidate_position`)," & _
                "CONSTRAINT `FK_events_election_candidates_1` FOREIGN KEY (`idevents`) REFERENCES `events` (`idevents`)" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                sqlcmd.ExecuteNonQuery()

                ' Index_2 on (idevents, idevents_attendance) allows one ballot per attendance row
                ' per event. The ballot points back to attendance and not directly to the client.
                sqlcmd.CommandText = "CREATE TABLE  `pellebexdb`.`events_ballot` (" & _
                "`idevents_ballot` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                "`idevents` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`idevents_attendance` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`iddoc_num` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "PRIMARY KEY (`idevents_ballot`)," & _
                "UNIQUE KEY `Index_2` (`idevents`,`idevents_attendance`)," & _
                "KEY `FK_events_ballot_2` (`idevents_attendance`)," & _
                "CONSTRAINT `FK_events_ballot_1` FOREIGN KEY (`idevents`) REFERENCES `events` (`idevents`)," & _
                "CONSTRAINT `FK_events_ballot_2` FOREIGN KEY (`idevents_attendance`) REFERENCES `events_attendance` (`idevents_attendance`)" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                sqlcmd.ExecuteNonQuery()

                ' Each row records the vote flag, 0 by default, for one candidate on one ballot.
                sqlcmd.CommandText = "CREATE TABLE  `pellebexdb`.`events_ballot_details` (" & _
                "`idballot_details` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                "`idevents_ballot` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`idevents_election_candidates` int(10) unsigned NOT NULL DEFAULT '0'," & _
                "`vote` tinyint(1) NOT NULL DEFAULT '0'," & _
                "PRIMARY KEY (`idballot_details`)" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                sqlcmd.ExecuteNonQuery()

                'user access
                sqlcmd.CommandText = "INSERT INTO access set access='EVENTS'"
                ' A second run fails at the first CREATE TABLE because the events table already
                ' exists, so these inserts are never reached again.
                sqlcmd.ExecuteNonQuery()

                'doc type
                sqlcmd.CommandText = "INSERT INTO doc_type SET doc_type='BA', description='BALLOT'"
                ' Adds the BA document type with the description BALLOT.
                sqlcmd.ExecuteNonQuery()

                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                ' Reached only after all seven tables and both rows were written.
                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            sqlcmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Adds service_add_on, a flag that defaults to false, and service_amount to loan. The
    ''' statements are sent as one batch and each commits as it completes.
    ''' </summary>
    Public Sub DB_Update_Version4194_LoanServiceFeeAddOn()
        Dim sqlcmd As New MySqlCommand
        Try
            If MsgBox("Version 4.1.9.4 Loan Service Fee Add-on." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then

                sqlcmd.Connection = myConn

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                sqlcmd.ExecuteNonQuery()

                ' service_amount is nullable DECIMAL(12,2), so existing loans get NULL. It holds
                ' at most 10 digits before the point, up to 9999999999.99.
                sqlcmd.CommandText = "ALTER TABLE `pellebexdb`.`loan` ADD COLUMN `service_add_on` BOOLEAN NOT NULL DEFAULT 0;" & _
                    "ALTER TABLE `pellebexdb`.`loan` ADD COLUMN `service_amount` DECIMAL(12,2) ;"
                sqlcmd.ExecuteNonQuery()

                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            sqlcmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds service_balance, total_amort and loan_balance to amort. It shows a wait cursor and
    ''' allows a long timeout for the table rebuild.
    ''' </summary>
    Public Sub DB_Update_Version4196_LoanAmortization()
        Dim sqlcmd As New MySqlCommand
        Try
            If MsgBox("Version 4.1.9.4 Loan Amortization-Add Service Balance." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                ' The wait cursor is set only after the user answers Yes. DoEvents lets the form
                ' repaint before the ALTER blocks the UI thread.
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                sqlcmd.Connection = myConn
                ' CommandTimeout is in seconds, so 6000 gives each batch up to 100 minutes.
                sqlcmd.CommandTimeout = 6000

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                sqlcmd.ExecuteNonQuery()

                ' The AFTER clauses give the column order balance, service_balance, total_amort,
                ' loan_balance. All three columns are nullable, so existing rows get NULL.
                ' DECIMAL(12,5) leaves 7 integer digits, up to 9999999.99999. DECIMAL(14,5) leaves
                ' 9 integer digits.
                sqlcmd.CommandText = "ALTER TABLE `pellebexdb`.`amort` ADD COLUMN `service_balance` DECIMAL(12,5) AFTER `balance`," & _
                    "ADD COLUMN `total_amort` DECIMAL(12,5) AFTER `service_balance`," & _
                    "ADD COLUMN `loan_balance` DECIMAL(14,5) AFTER `total_amort`;"
                sqlcmd.ExecuteNonQuery()

                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            sqlcmd.Dispose()
            ' Resets the cursor on every path. After a No answer it was never changed, so the
            ' reset does nothing.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces proc_check_tran_exist and adds a nullable idtran column to loan. It uses the same
    ''' wait cursor and long timeout as the amortization update.
    ''' </summary>
    Public Sub DB_Update_Version4197_LoanVoucherStoredProcedure()
        Dim sqlcmd As New MySqlCommand
        Try
            If MsgBox("Version 4.1.9.7 Loan Voucher Stored Procedre." & vbNewLine & "Continue? ", MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()
                sqlcmd.Connection = myConn
                sqlcmd.CommandTimeout = 6000

                sqlcmd.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                "/*!40101 SET NAMES utf8 */;" & _
                "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                "USE pellebexdb;"
                sqlcmd.ExecuteNonQuery()
                ' The procedure name is unqualified, so it lands in pellebexdb because of the USE
                ' above. _tran_exist is TRUE when at least one tran row has the given iddoc_num,
                ' and FALSE when none do.
                sqlcmd.CommandText = "DROP PROCEDURE IF EXISTS `pellebexdb`.`proc_check_tran_exist`;" & _
                "CREATE PROCEDURE `proc_check_tran_exist`(IN _iddoc_num VARCHAR(20), OUT _tran_exist BOOLEAN) " & _
                     "BEGIN DECLARE _COUNT INTEGER DEFAULT 0;" & _
                         "SELECT count(*) INTO _COUNT " & _
                         "FROM tran " & _
                         "WHERE iddoc_num = _iddoc_num;" & _
                         "IF (_COUNT > 0) " & _
                            "Then SET _tran_exist=TRUE;" & _
                        "ELSE SET _tran_exist=FALSE;" & _
                        "END IF;" & _
                "END;"
                ' The DROP and the CREATE run together. On a rerun the procedure is rebuilt, and
                ' the batch that follows fails only at the ALTER.
                sqlcmd.ExecuteNonQuery()

                ' The column is nullable with no default, so every existing loan gets NULL.
                sqlcmd.CommandText = "ALTER TABLE `pellebexdb`.`loan` ADD COLUMN `idtran` INTEGER UNSIGNED ;"
                sqlcmd.ExecuteNonQuery()

                sqlcmd.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                sqlcmd.ExecuteNonQuery()

                ' Reached only after the procedure and the column both exist.
                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            RestoreSessionSettings()
            MsgBox(ex.Message)
        Finally
            sqlcmd.Dispose()
            ' Puts the cursor back, including after an exception from any batch.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Puts back the session settings that an update saved in its @OLD_ variables, when one of its
    ''' steps failed, so myConn does not go on with foreign key and unique checks off. A failure
    ''' here is ignored, so the step's own error is the one shown.
    ''' </summary>
    Friend Sub RestoreSessionSettings()
        ' The empty Catch also covers a closed myConn. The caller then goes on to show its own
        ' exception.
        Try
            Using sqlcmd As New MySqlCommand("/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;", myConn)
                ' Must run on myConn, because the @OLD_ values are session variables and another
                ' connection would not see them.
                sqlcmd.ExecuteNonQuery()
            End Using
        Catch
        End Try
    End Sub

End Module
