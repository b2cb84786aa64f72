' Backs up the MySQL database into a password-protected zip file by piping mysqldump output
' through a zip process and straight into a file in the chosen backup folder. On load the form
' shows the stored backup location and port. Browsing for a folder updates both the text box and
' the shared gsBackupLocation. BackupData builds argument lists and joins them, each quoted by
' QuoteArgument, into command lines. It starts zip and then mysqldump, and keeps the form disabled
' under a wait cursor until both processes have ended.
Option Strict On
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Collections.Generic
Imports System.Threading.Tasks

Public Class frmBackupData
    ''' <summary>
    ''' One dialog instance is kept for the form's lifetime and reused on every Browse click; its
    ''' backup_location_return is read only after it closes with OK.
    ''' </summary>
    Private fBackupLocation As New frmBackupLocation

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cmd As New MySqlCommand
        Dim DT As New DataTable
        Dim SDA As New MySqlDataAdapter

        Try
            gsBackupLocation = Module2.GetBackupLocation

            TextBoxBackupLocation.Text = gsBackupLocation

            ' An empty port setting is shown as 3306, the same default BackupData falls back to.
            If My.Settings.PortNumber <> "" Then
                TextBoxPortNumber.Text = My.Settings.PortNumber
            Else
                TextBoxPortNumber.Text = "3306"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DT.Dispose()
            SDA.Dispose()
            cmd.Dispose()

        End Try

    End Sub


    Private Sub ButtonBackup_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        BackupData()
    End Sub

    Private Sub BackupData()

        Dim sdate As String = String.Empty
        Dim scode As String = String.Empty
        Dim sbackupname As String = String.Empty
        Dim sserver As String = String.Empty
        Dim dumpArguments As New List(Of String)
        Dim process As Process = Nothing
        Dim spw As String = String.Empty
        Dim backupDone As Boolean = False

        If Trim(TextBoxBackupLocation.Text) = "" Then
            MsgBox("Please setup the backup location first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim strMysqlPath As String = ""
        Dim strbackupPath As String = ""

        ' The mysqldump and zip executables are looked up in the backup location folder, else on
        ' the PATH (FindDatabaseTool).
        strMysqlPath = Trim(gsBackupLocation)
        strbackupPath = LocalPath(TextBoxBackupLocation.Text)

        If MsgBox("Do you want to continue Data Backup?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

            Try


                Me.Cursor = Cursors.WaitCursor

                lblStatus.Text = "Backup in progress. Please wait..."
                TableLayoutPanel1.Enabled = False

                ' The timestamp uses 24-hour HH plus an AM/PM designator, so names such as
                ' data_<code>_<stamp>.zip differ for each second of server time.
                sdate = Format(GetServerDate, "yyyy_MM_dd_HHmmsstt")    'current date
                scode = GetCustomerInfo("client_code")  'current client code
                sserver = My.Settings.Server
                ' An empty port setting means the default 3306, as the form shows it.
                Dim sport As String = My.Settings.PortNumber.Trim
                If sport = "" Then sport = "3306"


                spw = ""
                sbackupname = "data_" & scode & "_" & sdate & ".zip"
                spw = gsUserPassword & gsPw


                ' The no-pictures branch connects as the logged-in user and skips the client image
                ' table with --ignore-table. The other branch uses a fixed account. In both, -v
                ' sends progress to stderr and -R adds stored routines.
                If CheckBoxNoPictures.Checked = True Then


                    MsgBox("Pictures will not be included", MsgBoxStyle.Information, Me.Text)

                    dumpArguments.AddRange(New String() {"-h", sserver, "-u", gsUserLogin, "-p" & spw, _
                        "-P" & sport, gsDatabase, "--ignore-table=pellebexdb.client_image", "-v", "-R"})


                Else

                    dumpArguments.AddRange(New String() {"-h", sserver, "-uroot", "-p<root-password>", _
                        "-P" & sport, gsDatabase, "-v", "-R"})

                End If

                ' The zip call names no archive or input file, so it is relied on to read standard
                ' input and write the archive to standard output.
                Dim zipArguments As New List(Of String)(New String() {"-P", gsPWBk})

                Dim dumpInfo As New ProcessStartInfo(FindDatabaseTool(strMysqlPath, "mysqldump"), String.Join(" ", dumpArguments.ConvertAll(AddressOf QuoteArgument)))
                dumpInfo.UseShellExecute = False
                dumpInfo.CreateNoWindow = True
                dumpInfo.RedirectStandardOutput = True
                ' Stderr is redirected and later read asynchronously with BeginErrorReadLine, so a
                ' full error pipe cannot block the process. No ErrorDataReceived handler is
                ' attached here, so those lines are dropped.
                dumpInfo.RedirectStandardError = True

                Dim zipInfo As New ProcessStartInfo(FindDatabaseTool(strMysqlPath, "zip"), String.Join(" ", zipArguments.ConvertAll(AddressOf QuoteArgument)))
                zipInfo.UseShellExecute = False
                zipInfo.CreateNoWindow = True
                zipInfo.RedirectStandardInput = True
                zipInfo.RedirectStandardOutput = True
                zipInfo.RedirectStandardError = True

                Directory.CreateDirectory(strbackupPath)
                Using output As New FileStream(Path.Combine(strbackupPath, sbackupname), FileMode.Create, FileAccess.Write)
                    ' Zip starts first, so its input is ready before mysqldump begins producing
                    ' output.
                    Using zipProcess As Process = process.Start(zipInfo)
                        zipProcess.BeginErrorReadLine()

                        process = process.Start(dumpInfo)
                        Using process
                            process.BeginErrorReadLine()

                            Dim dumpSource As Stream = process.StandardOutput.BaseStream
                            Dim zipInput As StreamWriter = zipProcess.StandardInput
                            ' Dump output is copied to zip's input on a separate task while this
                            ' thread drains zip's output. Doing both in sequence on one thread
                            ' could deadlock: zip would stall on a full output pipe and stop
                            ' reading, which would in turn stall mysqldump.
                            Dim pipeTask As Task = Task.Run(Sub()
                                                                Try
                                                                    dumpSource.CopyTo(zipInput.BaseStream)
                                                                Finally
                                                                    zipInput.Close()
                                                                End Try
                                                            End Sub)

                            zipProcess.StandardOutput.BaseStream.CopyTo(output)
                            ' Wait rethrows any exception from the copy task, wrapped in an
                            ' AggregateException.
                            pipeTask.Wait()

                            process.WaitForExit()
                            ' A throw here disposes both processes and the file stream on the way
                            ' out, but the partly written zip file stays on disk.
                            If process.ExitCode <> 0 Then Throw New Exception("Backup failed. mysqldump exit code " & process.ExitCode)
                        End Using

                        zipProcess.WaitForExit()
                        If zipProcess.ExitCode <> 0 Then Throw New Exception("Backup failed. zip exit code " & zipProcess.ExitCode)
                    End Using
                End Using
                backupDone = True


            Catch ex As Exception
                MsgBox(ex.Message)
            Finally

                Me.Cursor = Cursors.Default

                ' Done only when mysqldump and zip both ended with exit code 0.
                lblStatus.Text = If(backupDone, "Backup done.", "Backup failed.")
                TableLayoutPanel1.Enabled = True

            End Try
        End If

    End Sub
   
    ''' <summary>
    ''' Quotes an argument by Windows command-line parsing rules. For example, a"b\ becomes
    ''' "a\"b\\": the quote gets one escaping backslash, and the trailing backslash is doubled. An
    ''' empty or null value becomes "".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        If value Is Nothing Then value = String.Empty
        If value.Length > 0 AndAlso value.IndexOfAny(New Char() {" "c, ControlChars.Tab, ControlChars.Lf, ControlChars.VerticalTab, """"c}) < 0 Then
            Return value
        End If

        Dim sb As New System.Text.StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                ' Backslashes that come right before a quote are doubled, and one more is added to
                ' escape the quote itself.
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(""""c)
                backslashes = 0
            Else
                ' Backslashes not followed by a quote are literal and are copied unchanged.
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        ' Trailing backslashes are doubled so the closing quote is not read as escaped.
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    Private Sub ButtonBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowse.Click

        ' Both the text box and the global are set, so the next backup writes to the new folder
        ' and looks for the tools there.
        If fBackupLocation.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBoxBackupLocation.Text = CStr(fBackupLocation.backup_location_return)
            gsBackupLocation = CStr(fBackupLocation.backup_location_return)
        End If

    End Sub
End Class
