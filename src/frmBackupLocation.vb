' Lets the user move the backup folder to another drive. On load it lists every drive and shows
' the current location, which GetBackupLocation also stores in the shared gsBackupLocation. Saving
' creates BACKUP_CITRUS on the chosen drive and copies the bundled utilities when they exist. It
' then writes the path to the backup_location row of sys_variable over myConn and updates
' gsBackupLocation, the text box and backup_location_return together.
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class frmBackupLocation

    ''' <summary>
    ''' Set only after a successful save, so it stays Nothing when the form closes any other way.
    ''' </summary>
    Dim backup_location As String

    ''' <summary>
    ''' Declared without a type, so callers receive an Object.
    ''' </summary>
    Public ReadOnly Property backup_location_return()
        Get
            Return backup_location
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myCommand As New MySqlCommand
        Dim tableA As New DataTable
        Dim adapterA As New MySqlDataAdapter
        Try

            ListBox1.BorderStyle = BorderStyle.Fixed3D
            ListBox1.Items.Clear()
            For Each drive As DriveInfo In DriveInfo.GetDrives() ' Lists the name of each drive
                ListBox1.Items.Add(drive.Name)
            Next

            ' If this call throws, the message box shows the error and the form stays open, with
            ' the drive list still filled.
            gsBackupLocation = GetBackupLocation()

            TextBoxBackupLocation.Text = gsBackupLocation

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            tableA.Dispose()
            adapterA.Dispose()
            myCommand.Dispose()
        End Try
    End Sub


    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' An empty selection is Nothing, which VB treats as equal to "", so the handler returns
        ' without closing the form.
        If ListBox1.SelectedItem = "" Then Exit Sub

        Dim myCommand As New MySqlCommand

        Try

      ' The No button is the default. Answering No still runs the Finally block, which closes the
      ' form.
      If MsgBox("Change Backup location to drive (" & ListBox1.SelectedItem & ")" & vbNewLine & "Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                Me.Cursor = Cursors.WaitCursor
                lblStatus.Text = "Changing backup location..."
                ' Lets the wait cursor and status text repaint before the blocking file and
                ' database work starts.
                System.Windows.Forms.Application.DoEvents()

                ' Drive names end in a backslash, so "C:\" gives "C:\BACKUP_CITRUS" ("/" gives
                ' "/BACKUP_CITRUS").
                Dim sBackupLoc As String = Path.Combine(ListBox1.SelectedItem, "BACKUP_CITRUS")
                Directory.CreateDirectory(sBackupLoc)

                'Copy backup utilities
                Dim swin1 As String
                Dim swin2 As String

                swin1 = Application.StartupPath & "\BACKUP"
                swin2 = sBackupLoc
                ' Overwrite is on, so saving the same drive again succeeds. Where the program ships
                ' no utilities (Debian's MariaDB client, zip and unzip are on the PATH), none are
                ' copied.
                If File.Exists(swin1 & "\MYSQL.EXE") Then
                    ' Only MYSQL.EXE is checked. If any of the other three files is missing, the
                    ' copy throws, the row is never updated, and none of the stored paths change.
                    File.Copy(swin1 & "\MYSQL.EXE", swin2 & "\MYSQL.EXE", True)
                    File.Copy(swin1 & "\MYSQLDUMP.EXE", swin2 & "\MYSQLDUMP.EXE", True)
                    File.Copy(swin1 & "\ZIP.EXE", swin2 & "\ZIP.EXE", True)
                    File.Copy(swin1 & "\UNZIP.EXE", swin2 & "\UNZIP.EXE", True)
                End If


                ' myConn must already be open, or ExecuteNonQuery throws.
                myCommand.Connection = myConn
                myCommand.CommandText = "UPDATE sys_variable s SET variable_values=@backup_location " & _
                                        "WHERE variable_name='backup_location'"
                ' The path goes in as a parameter, so backslashes in it need no escaping. If no
                ' row matches, nothing is updated and success is still reported.
                myCommand.Parameters.AddWithValue("@backup_location", sBackupLoc)
                myCommand.ExecuteNonQuery()

                ' These values change only after the update has run without an exception.
                gsBackupLocation = sBackupLoc
                TextBoxBackupLocation.Text = sBackupLoc
                backup_location = sBackupLoc


                lblStatus.Text = "Done."

                MsgBox("Backup Location successfully updated.", MsgBoxStyle.OkOnly, Me.Text)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            Me.Cursor = Cursors.Default
            lblStatus.Text = "Ready."
            ' The result is OK after Yes, after No and after any error, so a caller can tell a
            ' real save only from a non-Nothing backup_location_return.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End Try
    End Sub


End Class
