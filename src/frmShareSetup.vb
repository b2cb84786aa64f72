' Keeps the list of GL accounts marked as shared for the current project, and lets permitted users
' add or remove one account from that list. The adapter is built when the form is first shown, and
' FillData then reloads the dataset, binding source, grid and navigator together. Every save path
' goes back through that adapter, while adding an account updates the gl4 table directly and then
' reloads. Edit rights come from the admin flag or the add right read at load, and each changing
' handler checks them again. Unsaved grid edits are offered for saving when the form closes.
Imports MySql.Data.MySqlClient
Public Class frmShareSetup
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private loaded As Boolean = False
    Private AddRight As Boolean = False
    ''' <summary>
    ''' Created once and reused, so the same dialog instance is shown each time an account is added.
    ''' </summary>
    Private fSelectGL_All As New frmSelectGL_Account

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(DataGridViewAccount, 1, False, False)
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub

    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
        End Select
        ' Ctrl+S goes through ButtonSave, so the keyboard shortcut gets the same permission check
        ' and success message as the button.
        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then
                ButtonSave.PerformClick()
            End If
        End If
    End Sub
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")

        ' Users with neither admin status nor the add right get a read-only grid; the save, add
        ' and remove handlers repeat this check themselves.
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridViewAccount.ReadOnly = True
        End If

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the query runs; the adapter's select
            ' command must define an @idproject parameter for FillData.
            Application.DoEvents()

            myAdapter = CreateAdapterCommands_ShareSetup()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first makes each reload replace the rows instead of merging them, so
            ' Tables(0) is always the freshly filled table.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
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
            ' Validate and EndEdit push the cell still being edited into the DataTable, so
            ' HasChanges sees it. Answering No leaves the edits unsaved when the form closes.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges() Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?",
                          vbInformation + vbYesNo, Me.Text) = vbYes Then
                    myAdapter.Update(myDataSet.Tables(0))

                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are sorted by the text of the exception message, so a message containing
            ' "Duplicate" shows the duplicate-entry notice.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the update finishes or there is nothing to save; any exception shows a
    ''' message and returns False, so the caller reports success only on True.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridViewAccount.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges() Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End If
            SaveDataTable = True
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", vbExclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Without rights the click exits silently, with no message.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub

            'SAVE NOW
            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() = True Then
                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridViewAccount.Focus()
        End Try
    End Sub

    Private Sub UpdateGL()
        Dim myCmd As New MySqlCommand
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub

            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Uses the shared connection myConn directly rather than the adapter, so that
                ' connection must already be open; FillData then reloads so the grid shows the
                ' changed row.
                myCmd.Connection = myConn
                myCmd.CommandText = "UPDATE gl4 SET share='1' WHERE " & _
                    "idgl4=@idgl4"
                myCmd.Parameters.AddWithValue("@idgl4", CStr(fSelectGL_All.Idgl4_return))
                myCmd.ExecuteNonQuery()

                loaded = False
                FillData()
                loaded = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
        End Try
    End Sub

    Private Sub ToolStripButtonAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddAccount.Click
        ' Adding only runs while the grid is empty, so this button adds an account only when none
        ' is listed.
        If DataGridViewAccount.RowCount = 0 Then
            UpdateGL()
        End If
    End Sub

    Private Sub ToolStripButtonRemoveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            If MsgBox("Are you sure to remove this account?", vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        ' Removing clears the share cell on the selected row, writes it back
                        ' through the adapter, then reloads from the database.
                        .CurrentRow.Cells("share").Value = False
                        Me.Validate()
                        myBindingSource.EndEdit()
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
