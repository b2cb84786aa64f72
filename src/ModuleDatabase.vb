Imports MySql.Data.MySqlClient

''' <summary>
''' The blank database that ships with the program (pellebexdb.sql beside the exe).
''' </summary>
Module ModuleDatabase

    Public Const BlankDatabaseFile As String = "pellebexdb.sql"

    ''' <summary>
    ''' Full path of the blank database script next to the program.
    ''' </summary>
    Function BlankDatabasePath() As String
        Return System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(ModuleDatabase).Assembly.Location), BlankDatabaseFile)
    End Function

    ''' <summary>
    ''' Restores the blank database script into pellebexdb through myConn, as the root login of
    ''' frmLogin leaves it: open, no default database, pellebexdb just created empty. Returns True
    ''' when every statement ran; on failure the error is shown and False is returned.
    ''' </summary>
    Function RestoreBlankDatabase() As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim sFile As String = BlankDatabasePath()
            If Not System.IO.File.Exists(sFile) Then
                MsgBox("Blank database file not found:" & vbCrLf & sFile, MsgBoxStyle.Critical, "Database Installation")
                Return False
            End If

            If myConn.State <> ConnectionState.Open Then
                myConn.Open()
            End If
            myConn.ChangeDatabase("pellebexdb")

            Dim script As New MySqlScript(myConn, System.IO.File.ReadAllText(sFile))
            script.Execute()

            bReturn = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Database Installation")
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' A folder or file name as this system writes it: the Windows separators of the settings
    ''' (C:\BACKUP_CITRUS) become "/" where "\" is no separator.
    ''' </summary>
    Function LocalPath(ByVal path As String) As String
        If path Is Nothing Then Return ""
        If System.IO.Path.DirectorySeparatorChar = "\"c Then Return path
        Return path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' The backup utility (mysqldump, mysql, zip, unzip) in folder when it is there (the copies
    ''' that Backup Location puts beside the backups), else the bare name, which the system finds
    ''' on its PATH (Debian's MariaDB client, zip and unzip).
    ''' </summary>
    Function FindDatabaseTool(ByVal folder As String, ByVal tool_name As String) As String
        If folder IsNot Nothing AndAlso folder.Trim <> "" Then
            For Each sName As String In New String() {tool_name, tool_name & ".exe", tool_name.ToUpper & ".EXE"}
                Dim sPath As String = System.IO.Path.Combine(LocalPath(folder.Trim), sName)
                If System.IO.File.Exists(sPath) Then Return sPath
            Next
        End If
        Return tool_name
    End Function

    ''' <summary>
    ''' Restores a backup made by Backup Data (a zip holding the mysqldump output, protected by the
    ''' backup password) or a plain .sql dump into pellebexdb with the mysql client, logged in as
    ''' the current user. Returns True when the client ended without error; otherwise its error
    ''' text is shown.
    ''' </summary>
    Function RestoreBackupData(ByVal backup_file As String) As Boolean
        Dim sServer As String = My.Settings.Server
        Dim sPort As String = My.Settings.PortNumber.Trim
        If sPort = "" Then sPort = "3306"
        Dim sTools As String = GetBackupLocation()

        Dim clientInfo As New ProcessStartInfo(FindDatabaseTool(sTools, "mysql"), _
            "-h " & sServer & " -P " & sPort & " -u " & gsUserLogin & " ""-p" & gsUserPassword & gsPw & """ " & gsDatabase)
        clientInfo.UseShellExecute = False
        clientInfo.CreateNoWindow = True
        clientInfo.RedirectStandardInput = True
        clientInfo.RedirectStandardError = True
        clientInfo.RedirectStandardOutput = True

        Dim sError As String = ""
        Dim iExit As Integer = -1
        Try
            If Not System.IO.File.Exists(backup_file) Then Throw New System.IO.FileNotFoundException("Backup file not found: " & backup_file)
            Using client As Process = Process.Start(clientInfo)
                Dim errTask As Task(Of String) = client.StandardError.ReadToEndAsync()
                Dim outTask As Task(Of String) = client.StandardOutput.ReadToEndAsync()
                If backup_file.ToLower.EndsWith(".zip") Then
                    Dim unzipInfo As New ProcessStartInfo(FindDatabaseTool(sTools, "unzip"), _
                        "-P """ & gsPWBk & """ -p """ & backup_file & """")
                    unzipInfo.UseShellExecute = False
                    unzipInfo.CreateNoWindow = True
                    unzipInfo.RedirectStandardOutput = True
                    unzipInfo.RedirectStandardError = True
                    Using unzip As Process = Process.Start(unzipInfo)
                        Dim unzipErr As Task(Of String) = unzip.StandardError.ReadToEndAsync()
                        unzip.StandardOutput.BaseStream.CopyTo(client.StandardInput.BaseStream)
                        unzip.WaitForExit()
                        If unzip.ExitCode <> 0 Then sError = "unzip: " & unzipErr.Result
                    End Using
                Else
                    Using input As New System.IO.FileStream(backup_file, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        input.CopyTo(client.StandardInput.BaseStream)
                    End Using
                End If
                client.StandardInput.Close()
                client.WaitForExit()
                iExit = client.ExitCode
                outTask.Wait()
                If sError = "" And iExit <> 0 Then sError = errTask.Result
            End Using
        Catch ex As Exception
            sError = ex.Message
        End Try

        If iExit = 0 And sError = "" Then Return True
        MsgBox("Restore failed." & vbCrLf & sError, MsgBoxStyle.Critical, "Restore Data")
        Return False
    End Function

End Module
