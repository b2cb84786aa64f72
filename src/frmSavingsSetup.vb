' Lets a user view and maintain which general-ledger account is flagged for savings in the current
' project. On Shown, the adapter comes from CreateAdapterCommands_SavingsSetup and FillData loads
' its rows into one DataSet, which a single BindingSource exposes to both the grid and the
' navigator. Grid edits go back through the adapter's Update on save (button or Ctrl+S), on
' closing after a prompt, and on removal. Adding picks an account in frmSelectGL_Account, flags
' its gl4 row directly in the database, then reloads. Every write path is gated by admin status or
' the add right read in Load.
Imports MySql.Data.MySqlClient

Public Class frmSavingsSetup
    ''' <summary>
    ''' All the handlers share these three objects. The adapter is replaced in Shown, so FillData
    ''' and every save rely on Shown having run first.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter, myDataSet As New DataSet, myBindingSource As New BindingSource
    Dim loaded As Boolean = False, AddRight As Boolean = False, fSelectGL_All As New frmSelectGL_Account

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
 
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Set_DataGridview_Properties(DataGridViewAccount, 1, False, False)
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CheckforChanges never sets e.Cancel, so the form closes even if the prompted save fails
        ' or is declined.
        CheckforChanges()
    End Sub

    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1

            Case Else

        End Select
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Non-admins without the add right get a read-only grid. The save, add and remove handlers
        ' also check the same two flags and exit quietly.
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridViewAccount.ReadOnly = True
            End If
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the blocking query runs.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_SavingsSetup()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first makes Fill build a fresh table instead of merging into old rows, so
            ' Tables(0) is always the newly loaded result. This also discards any unsaved grid
            ' edits.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters.Item("@idproject").Value = ProjectID
            myAdapter.Fill(myDataSet, "table")

            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewAccount.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit push a cell that is still being edited into its data row;
            ' without them HasChanges would miss that last edit.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                Dim Update_difference As String
                Update_difference = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text)

                If Update_difference = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)

                End If
            End If
        Catch ex As Exception
            ' Database errors are sorted by text with Like wildcards. A message containing
            ' "Column" is reported as an empty column and one containing "Duplicate" as a repeated
            ' key; anything else is shown raw.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Function SaveDataTable() As Boolean
        ' The result is True only when no exception occurred. An empty grid skips the update but
        ' still returns True.
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridViewAccount.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End If

            SaveDataTable = True
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' Restores the cursor on success and failure alike.
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Focus returns to the grid whether the save succeeded or not.
            DataGridViewAccount.Focus()
        End Try
    End Sub
    Private Sub UpdateGL()
        Dim cmd As New MySqlCommand
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' Nothing is written unless the dialog returns OK. The chosen id is read from
            ' Idgl4_return.
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                cmd.Connection = myConn
                ' This update goes straight to the database and bypasses the DataSet, so FillData
                ' must reload to show the newly flagged account.
                cmd.CommandText = "UPDATE gl4 SET savings='1' WHERE idgl4=@idgl4"
                cmd.Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                cmd.ExecuteNonQuery()
                loaded = False
                FillData()
                loaded = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    Private Sub ToolStripButtonAddAccount_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddAccount.Click
        ' Adding is only allowed while the grid is empty, so this button can flag at most one
        ' account through the form.
        If DataGridViewAccount.RowCount = 0 Then
            UpdateGL()
        End If
    End Sub

    Private Sub ToolStripButtonRemoveAccount_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            Dim msgresult As MsgBoxResult = MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If msgresult = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        ' Removing clears the savings flag on the current row instead of deleting
                        ' the row. The change is written through the adapter's update command.
                        .CurrentRow.Cells("savings").Value = False

                        Me.Validate()
                        myBindingSource.EndEdit()
                        ' This Update also writes any other pending edits in the table, not only
                        ' the cleared flag.
                        myAdapter.Update(myDataSet.Tables(0))
                        loaded = False
                        FillData()
                        loaded = True
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
