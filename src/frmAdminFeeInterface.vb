' Lets the user choose a general-ledger account from a grid and store its id as the current
' project's admin fee account. The constructor builds grid columns whose DataPropertyName values
' must match the field names of the select query. Load checks rights and shows the stored admin
' fee account in two text boxes. Shown creates the adapter and FillData loads matching rows into a
' DataSet, bound through one BindingSource that the grid and navigator share. Typing in the search
' box filters those rows in memory; Save or a double-click writes the selected row's idgl4 into
' project_var, and closing offers to save any pending DataSet edits through the same adapter.
Imports MySql.Data.MySqlClient
Public Class frmAdminFeeInterface
    Inherits System.Windows.Forms.Form
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Set in Load; together with gbAdminStatus it decides whether the grid is editable and whether
    ''' saving or adding is allowed.
    ''' </summary>
    Dim AddRight As Boolean = False

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Call Set_DataGridview_Properties5(DataGridView1)

        With Me.DataGridView1
            Dim Column_idproject As New DataGridViewTextBoxColumn
            Dim Column_gl4_id As New DataGridViewTextBoxColumn
            Dim Column_gl4_code As New DataGridViewTextBoxColumn
            Dim Column_gl4_name As New DataGridViewTextBoxColumn
            Dim Column_debit As New DataGridViewTextBoxColumn

            With Column_idproject
                .DataPropertyName = "idproject"
                .HeaderText = "idproject"
                .Name = "idproject"
                .Visible = False
            End With

            With Column_debit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .Visible = False
            End With

            With Column_gl4_id
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            With Column_gl4_code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
            End With

            With Column_gl4_name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account Title"
                .Name = "gl4_name"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            ' The order of Add sets the display order, and the Name values are what
            ' ButtonSave_Click reads through Cells("idgl4"), Cells("gl4_code") and
            ' Cells("gl4_name"), so renaming a column breaks those reads.
            .Columns.Add(Column_idproject)
            .Columns.Add(Column_gl4_id)
            .Columns.Add(Column_gl4_code)
            .Columns.Add(Column_gl4_name)
            .Columns.Add(Column_debit)
        End With
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including one started by btnClose, so unsaved grid edits are always
        ' offered for saving.
        CheckforChanges()
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.Divide is the numeric keypad slash, used as a shortcut to jump to the search box.
        If e.KeyCode = Keys.Divide Then
            Me.ToolStripTextBoxSearch.Focus()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddRight = Module2.GetAddRight(gsUserID, "TRANSACTION-SAVINGS WITHDRAWAL")

        ' The grid becomes read-only only when the user is neither an admin nor holds the right
        ' looked up above.
        If (gbAdminStatus = False) AndAlso (AddRight = False) Then
            Me.DataGridView1.ReadOnly = True
        End If

        Dim admin_fee As New GL_INFO
        ' The account already stored for the project is shown before the grid loads, so the text
        ' boxes start with the current setting.
        admin_fee = GetAdminFee()
        TextBoxCOHCode.Text = admin_fee.gl4_code
        TextBoxCOHAccountName.Text = admin_fee.gl4_name
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the query runs.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_GLSelect_All()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first stops a refill from adding a second table, so Tables(0) is always the
            ' freshly filled one.
            Me.myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' Wraps the search text in wildcards for SQL LIKE, so "101" becomes "%101%"; an empty
            ' box gives "%%", which matches every non-null code.
            myAdapter.SelectCommand.Parameters("@gl4_code").Value = "%" & Trim(ToolStripTextBoxSearch.Text) & "%"
            myAdapter.Fill(myDataSet, "table")
            ' Bind data to controls.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = False Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStritextSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged
    End Sub

    Private Sub CheckforChanges()
        Try
            ' Validate commits the cell being edited and EndEdit pushes the pending row into the
            ' DataTable; without both, HasChanges would miss the latest edit.
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", CType(MsgBoxStyle.Information + MsgBoxStyle.YesNo, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Error messages are matched by wildcard text, with "Column" tested before
            ' "Duplicate", so a message containing both words shows the empty-column text.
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
        ' Stays False when any exception is caught, which makes AddNewRecord stop before adding a
        ' row.
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' An empty grid skips saving and still returns True.
            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    ' After the first Update, a row whose idproject is still DBNull is taken as
                    ' newly inserted; it gets the value from GetLastID and is updated again. Find
                    ' returns -1 when no such row exists.
                    Dim intIndex As Int32 = myBindingSource.Find("idproject", DBNull.Value)
                    If intIndex >= 0 Then
                        Dim last_id As String = GetLastID()
                        DataGridView1.Rows(intIndex).Cells("idproject").Value = last_id
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            SaveDataTable = True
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
            ' Restores the cursor on success and on error alike.
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim command As New MySqlCommand
        Try
            ' The user needs either admin status or the add right; otherwise the click does
            ' nothing, without any message.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If DataGridView1.Rows.Count > 0 Then
                Dim gl4_id As String
                ' The id comes from the hidden idgl4 column. The code and name are copied to the
                ' text boxes before the update, so they show the selection even if the update then
                ' fails.
                gl4_id = DataGridView1.CurrentRow.Cells("idgl4").Value
                TextBoxCOHCode.Text = DataGridView1.CurrentRow.Cells("gl4_code").Value
                TextBoxCOHAccountName.Text = DataGridView1.CurrentRow.Cells("gl4_name").Value

                ' Uses the shared connection myConn, which has to be open for ExecuteNonQuery to
                ' succeed.
                command.Connection = myConn
                command.CommandText = "UPDATE project_var SET admin_fee=@admin_fee WHERE idproject=@idproject"
                command.Parameters.AddWithValue("@admin_fee", gl4_id)
                command.Parameters.AddWithValue("@idproject", ProjectID)
                command.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Disposes the command and returns focus to the grid whether or not the update
            ' succeeded.
            command.Dispose()
            DataGridView1.Focus()
        End Try
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub

    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            ' Pending edits are saved first, and a failed save aborts adding; the filter is then
            ' cleared so the new row is not hidden.
            If SaveDataTable() = False Then Exit Sub
            myBindingSource.Filter = ""

            Dim myDataRow As DataRow
            myDataRow = myDataSet.Tables(0).NewRow()

            myDataRow("project_name") = DBNull.Value
            myDataRow("forward_balance_date") = GetServerDate()
            myDataRow("forward_lock") = False
            myDataRow("date_entered") = GetServerDate()
            myDataRow("closed") = False
            myDataRow("date_closed") = DBNull.Value
            myDataRow("idusers") = gsUserID

            myDataSet.Tables(0).Rows.Add(myDataRow)
            ' Makes the new row current so the next line places the cursor on it.
            myBindingSource.MoveLast()

            DataGridView1.Focus()
            DataGridView1.CurrentCell = DataGridView1.Item("project_name", DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripTextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        ' EscapeLikeValue is applied to the trimmed text, then single quotes are doubled so they
        ' stay inside the filter's string literal; for example O'Neil becomes O''Neil.
        Dim str_search As String = EscapeLikeValue(Trim(ToolStripTextBoxSearch.Text)).Replace("'", "''")
        ' Filters the rows already loaded, matching either the code or the name, without querying
        ' the database again.
        myBindingSource.Filter = "gl4_code LIKE '%" & Trim(str_search) & "%' OR gl4_name LIKE '%" & Trim(str_search) & "%'"
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' A double-click on a row saves it the same way the Save button does.
        Me.ButtonSave.PerformClick()
    End Sub
End Class
