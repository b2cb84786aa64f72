' Lists the accounts for the current project in a grid, bound through a BindingSource to a DataSet
' that a MySQL adapter fills. Grid edits go back to the database through the adapter's Update: on
' Save, on Ctrl+S, or when the user confirms on close. Adding an account sets the subsidiary and
' account flags on a gl4 row picked in a selection dialog and then reloads. Removing clears those
' flags on the current row and saves. The adapter is only built in the Shown handler, so FillData
' and every save depend on Shown having run first.
Imports MySql.Data.MySqlClient
Public Class frmDebitAccountSetup
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private loaded As Boolean = False
    Private AddRight As Boolean = False
    Private fSelectGL_All As New frmSelectGL_All_Debit
    ''' <summary>
    ''' Set by CheckforChanges and read by the FormClosing handler to decide whether the close is
    ''' cancelled.
    ''' </summary>
    Private SaveFailed As Boolean = False
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccount)
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled only when the save fails. Answering No loses the pending changes.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub
    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
            Case Keys.Divide
                TextBoxSearch.Focus()
            Case Else
        End Select
        ' Modifiers must equal exactly Control, so Ctrl+Shift+S does not trigger a save.
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

    End Sub
    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        ' Only users who are neither admin nor hold the add right get a read-only grid; the save,
        ' add and remove handlers repeat the same test and exit silently.
        If gbAdminStatus = False And AddRight = False Then
            DataGridViewAccount.ReadOnly = True
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Application.DoEvents()
            ' The adapter replaces the empty one created with the field, and its select command
            ' must expose an @idproject parameter for FillData.
            myAdapter = CreateAdapterCommands_AccountSetup_Debit()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Clearing first keeps Fill from adding rows on top of the previous load, so Tables(0)
            ' is always the fresh result; it also discards any unsaved edits.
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
        SaveFailed = False
        Try
            ' Validate and EndEdit commit the cell still being edited into the DataTable,
            ' otherwise HasChanges would miss it.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            SaveFailed = True
            ' Errors are classified by substring match on the message, so any message containing
            ' "Column" gets the empty-column text even if the cause differs.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try
    End Sub
    Private Function SaveDataTable() As Boolean
        Dim rtn As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' With no rows nothing is written, yet rtn still becomes True.
            If DataGridViewAccount.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End If
            ' Reached only if Update did not throw; any failure leaves rtn False, so the caller
            ' shows no success message.
            rtn = True
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cursor = Cursors.Default
        End Try
        Return rtn
    End Function
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridViewAccount.Focus()
        End Try
    End Sub


    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        ' The trimmed text is escaped for LIKE and then has single quotes doubled so it stays
        ' inside the filter's string literal, e.g. O'Neil becomes O''Neil.
        Dim filter As String = EscapeLikeValue(Trim(TextBoxSearch.Text)).Replace("'", "''")
        ' The trailing % makes this a prefix match against any of the three columns.
        myBindingSource.Filter = "short_name LIKE '" & filter & "%' OR gl4_name LIKE '" & filter & "%' OR gl4_code LIKE '" & filter & "%'"
    End Sub

    Private Sub UpdateGL()
        Dim myCommand As New MySqlCommand
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myCommand
                    .Connection = myConn
                    ' This writes straight to the database and bypasses the DataSet, so the grid
                    ' shows it only after the FillData reload below.
                    .CommandText = "UPDATE gl4 SET subsidiary='1', account='1' WHERE idgl4=@idgl4"
                    .Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                    .ExecuteNonQuery()
                End With
                loaded = False
                FillData()
                loaded = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try

    End Sub

    Private Sub ToolStripButtonAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddAccount.Click
        UpdateGL()
    End Sub

    Private Sub ToolStripButtonRemoveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter does not remove the
            ' account.
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        ' Clearing both flags on the bound row turns the removal into an ordinary
                        ' row edit that the adapter's Update writes back.
                        .CurrentRow.Cells("subsidiary").Value = False
                        .CurrentRow.Cells("account").Value = False
                        Me.Validate()
                        myBindingSource.EndEdit()
                        ' Update sends every pending change in the table, not just this row, so
                        ' earlier unsaved edits are committed here too.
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

    Private Sub DataGridViewAccount_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAccount.CellDoubleClick

    End Sub
End Class
