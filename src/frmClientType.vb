' Edits the client-type lookup table of a MySQL database in a bound grid: one adapter fills a
' DataSet, whose first table feeds a BindingSource shared by the grid and the navigator. Loading
' waits for Shown, where the adapter is built; after that each change to the search box re-runs
' the query. Each finished cell edit is written at once. Saving, adding and deleting all go
' through the same adapter and table. A newly inserted row is found afterwards by its still-null
' idclient_type and given the last inserted ID. Duplicate-key failures drop that pending row.
Imports MySql.Data.MySqlClient

Public Class frmClientType
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaced in Shown by the adapter from CreateAdapterCommands_ClientType. Until then it has no
    ''' SelectCommand, so FillData must not run earlier.
    ''' </summary>
    Private myAdapter As MySqlDataAdapter = New MySqlDataAdapter
    Private myDataSet As DataSet = New DataSet
    Private myBindingSource As BindingSource = New BindingSource

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView)
        ' Columns are added by hand with DataPropertyName matching the query's field names. Only
        ' client_type is shown and editable, capped at 20 characters. The ID and project columns
        ' stay hidden but bound, so AddNewRecord and SaveDataTable can read and write them by
        ' name.
        With DataGridView
            Dim dataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
            Dim dataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
            Dim dataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn

            dataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
            dataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
            dataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn

            With dataGridViewTextBoxColumn2
                .DataPropertyName = "idclient_type"
                .HeaderText = "idclient_type"
                .Name = "idclient_type"
                .Visible = False
            End With

            With dataGridViewTextBoxColumn3
                .DataPropertyName = "client_type"
                .HeaderText = "Description"
                .Name = "client_type"
                .Width = 100
                .MaxInputLength = 20
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End With

            With dataGridViewTextBoxColumn6
                .DataPropertyName = "idproject"
                .HeaderText = "idprject"
                .Name = "idproject"
                .Width = 100
                .MaxInputLength = 20
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
                .Visible = False
            End With

            .Columns.Add(dataGridViewTextBoxColumn2)
            .Columns.Add(dataGridViewTextBoxColumn3)
            .Columns.Add(dataGridViewTextBoxColumn6)
        End With
    End Sub

    ''' <summary>
    ''' Clearing a non-empty search box raises TextChanged, so returning to the form reloads the
    ''' full list. With unsaved changes the text is kept, so they are not dropped.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Not myDataSet.HasChanges Then TextBoxSearch.Text = ""
        TextBoxSearch.Focus()
    End Sub
    ''' <summary>
    ''' Ctrl+Down adds a row, Ctrl+S goes through the Save button's full handler, and the keypad
    ''' Divide key jumps to the search box.
    ''' </summary>
    Private Sub frmSelectBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' DoEvents lets the form paint before the query runs. On first activation the search box is
    ''' already empty, so setting it to "" raises no TextChanged and FillData is not reached before
    ''' the adapter exists.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_ClientType()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@client_type").Value = TextBoxSearch.Text & "%"

            myAdapter.Fill(myDataSet, "client_type")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    ''' <summary>
    ''' Whitespace-only input becomes DBNull and is not written; any other text is trimmed and the
    ''' table is updated right away. The adapter only sends rows whose state has changed.
    ''' </summary>
    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        With Me.DataGridView
            Dim strEditedText As String = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))

            If strEditedText = "" Then
                .CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
            Else
                Try
                    Me.Cursor = Cursors.WaitCursor
                    .CurrentRow.Cells(e.ColumnIndex).Value = strEditedText
                    'This will only save changes if any changes had been made
                    Me.myBindingSource.EndEdit()
                    Me.myAdapter.Update(myDataSet.Tables(0))
                Catch ex As System.Exception
                    ' Errors are told apart by message text through Like wildcards, not by error
                    ' code. This pattern is repeated in every save path below.
                    If ex.Message Like "*Column*" Then 'needed check for sqlException error 1048
                        MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
                    ElseIf ex.Message Like "*Duplicate*" Then
                        MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)

                        ' A row whose idclient_type is still DBNull is the one just added in the
                        ' grid and not yet stored. Find returns -1 when there is none, so nothing
                        ' is removed then.
                        Dim iRowIndex As Integer = myBindingSource.Find("idclient_type", DBNull.Value)
                        If iRowIndex >= 0 Then
                            myBindingSource.RemoveAt(iRowIndex)
                        End If
                    Else
                        MsgBox(ex.Message)
                    End If
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End With
    End Sub

    Private Sub DataGridView_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        ' Only the text-box editor is affected, so every value typed into the grid arrives in
        ' upper case.
        If TypeOf e.Control Is TextBox Then
            Dim txtbox As TextBox = CType(e.Control, TextBox)
            txtbox.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    Private Sub ToolStripButtonAddLoanCharges_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddNewRecord()
    End Sub
    ''' <summary>
    ''' Returns True when nothing needed saving or the update succeeded, and False after any caught
    ''' error, once its message has been shown. Validate and EndEdit push the grid's pending edit
    ''' into the DataTable before HasChanges is checked.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim ret As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor

            Application.DoEvents()
            If DataGridView.Rows.Count > 0 Then
                Me.Validate()
                'This will only save changes if any changes had been made
                Me.myBindingSource.EndEdit()
                If Me.myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))

                    ' After the insert, the new row still holds DBNull as its key in the
                    ' DataTable, so it is located by that null and given GetLastID's value through
                    ' the grid cell.
                    Dim iRowIndex As Integer = myBindingSource.Find("idclient_type", DBNull.Value)
                    If iRowIndex >= 0 Then
                        Dim s As String = GetLastID()
                        DataGridView.Rows(iRowIndex).Cells("idclient_type").Value = s
                    End If
                End If
            End If
            ret = True
        Catch ex As System.Exception
            If ex.Message Like "*Column*" Then 'needed check for sqlException error 1048
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
                Dim iRowIndex As Integer = myBindingSource.Find("idclient_type", DBNull.Value)
                If iRowIndex >= 0 Then
                    myBindingSource.RemoveAt(iRowIndex)
                End If
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return ret
    End Function
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' SaveDataTable has already shown its own error message, so on failure the user also
            ' sees this general notice.
            If Not SaveDataTable() Then
                MsgBox("Save not successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As System.Exception
            If ex.Message Like "*Column*" Then 'needed check for sqlException error 1048
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' Runs whether or not the save worked, putting the navigator and the Close button back
            ' to their normal state.
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
        End Try
    End Sub
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Only admins may delete; for others, and for an empty table, the click does nothing.
            If gbAdminStatus = False Then Exit Sub
            If myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            Dim intResult As Integer = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text)
            If intResult = MsgBoxResult.Yes Then
                Application.DoEvents()
                ' The row is only marked deleted in the DataTable. EndEdit commits it, and
                ' UpdatePuttingBackFailedDeletes writes it through the adapter.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                UpdatePuttingBackFailedDeletes(myAdapter, myDataSet.Tables(0))
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first, so any earlier new row is already stored and has its ID before another
    ''' null-keyed row is added. A failed save leaves the table unchanged.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If Not SaveDataTable() Then Exit Sub

            Dim loNewRow As DataRow
            loNewRow = myDataSet.Tables(0).NewRow()
            loNewRow("idclient_type") = DBNull.Value
            loNewRow("client_type") = DBNull.Value
            ' The new row is tagged with the current ProjectID, while its key stays null until the
            ' next save.
            loNewRow("idproject") = ProjectID
            myDataSet.Tables(0).Rows.Add(loNewRow)

            ' The row was appended and the columns cannot be sorted, so the last position is the
            ' new row, ready for typing.
            myBindingSource.MoveLast()
            DataGridView.Focus()
        Catch ex As System.Exception
            If ex.Message Like "*Column*" Then 'needed check for sqlException error 1048
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Asks before writing pending changes. Answering No leaves them in the DataSet, and the next
    ''' refill discards them.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            'This will only save changes if any changes had been made
            Me.myBindingSource.EndEdit()
            If Me.myDataSet.HasChanges Then
                Dim iResponse As Integer = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                If iResponse = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As System.Exception
            If ex.Message Like "*Column*" Then 'needed check for sqlException error 1048
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
End Class
