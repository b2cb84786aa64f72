''' <summary>
''' Lets the user browse, search, add, edit and delete group area records in a grid backed by a
''' MySQL data adapter. The constructor lays out seven bound columns, of which only the description
''' is shown. The Shown handler then builds the adapter, and FillData loads the rows matching the
''' search text. One dataset table and one binding source are shared by the grid, the navigator and
''' every save path. Edits reach the database through the adapter's Update after each nonblank cell
''' edit, on Save and on delete, and all of these read Tables(0) as filled by FillData.
''' </summary>
Public Class frmGroupArea

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter()
    ''' <summary>
    ''' Holds only the table filled by FillData, which every method reaches as Tables(0).
    ''' </summary>
    Private myDataSet As New DataSet()
    ''' <summary>
    ''' Feeds both the grid and the navigator, so moving in one moves the other; Find, RemoveAt and
    ''' RemoveCurrent on it act on the rows as the grid shows them.
    ''' </summary>
    Private myBindingSource As New BindingSource()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Shared grid settings are applied before the columns are added.
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridView)
        ' Each column is bound by DataPropertyName to a field of the filled table. All but
        ' group_area are hidden, yet they stay in the table and are sent back with each Update.
        With Me.DataGridView
            Dim dataGridViewColumn0 As New DataGridViewTextBoxColumn()
            Dim dataGridViewColumn1 As New DataGridViewTextBoxColumn()
            Dim dataGridViewColumn2 As New DataGridViewTextBoxColumn()
            Dim dataGridViewColumn3 As New DataGridViewTextBoxColumn()
            Dim dataGridViewColumn4 As New DataGridViewTextBoxColumn()
            Dim dataGridViewColumn5 As New DataGridViewTextBoxColumn()
            Dim dataGridViewColumn6 As New DataGridViewTextBoxColumn()

            With dataGridViewColumn0
                .DataPropertyName = "idgroup_area"
                .HeaderText = "idgroup_area"
                .Name = "idgroup_area"
                .Visible = False
            End With

            'Group Area
            With dataGridViewColumn1
                .DataPropertyName = "group_area"
                .HeaderText = "Description"
                .Name = "group_area"
                .Width = 100
                ' Typed descriptions are cut off at 20 characters.
                .MaxInputLength = 20
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With


            With dataGridViewColumn2
                .DataPropertyName = "date_entered"
                .HeaderText = "date_entered"
                .Name = "date_entered"
                .Visible = False
            End With

            With dataGridViewColumn3
                .DataPropertyName = "closed"
                .HeaderText = "closed"
                .Name = "closed"
                .Visible = False

            End With

            With dataGridViewColumn4
                .DataPropertyName = "date_closed"
                .HeaderText = "date_closed"
                .Name = "date_closed"
                .Visible = False

            End With

            With dataGridViewColumn5
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .Visible = False

            End With


            With dataGridViewColumn6
                .DataPropertyName = "idproject"
                .HeaderText = "idproject"
                .Name = "idproject"
                .Visible = False

            End With


            .Columns.Add(dataGridViewColumn0)
            .Columns.Add(dataGridViewColumn1)
            .Columns.Add(dataGridViewColumn2)
            .Columns.Add(dataGridViewColumn3)
            .Columns.Add(dataGridViewColumn4)
            .Columns.Add(dataGridViewColumn5)
            .Columns.Add(dataGridViewColumn6)
        End With
    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Clearing a non-empty search box raises TextChanged, which reloads the full list. With
        ' unsaved changes the text is kept, so they are not dropped.
        If Not myDataSet.HasChanges Then
            TextBoxSearch.Text = ""
        End If
        TextBoxSearch.Focus()

    End Sub

    ''' <summary>
    ''' Ctrl+Down adds a row, Ctrl+S runs the Save button and the keypad divide key moves focus to
    ''' the search box. Ctrl must be the only modifier, since Modifiers is compared for equality.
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
    ''' DoEvents lets the form finish painting before the query runs. The adapter is built before
    ''' the first load because FillData sets a parameter on its SelectCommand.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            Me.myAdapter = ModuleCommands.CreateAdapterCommands_GroupArea()
            Call FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@group_area").Value = TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "group_area")
            Me.myBindingSource.DataSource = myDataSet.Tables(0)
            Me.DataGridView.DataSource = myBindingSource
            Me.BindingNavigator.BindingSource = Me.myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every keystroke in the search box runs a fresh query.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    ''' <summary>
    ''' Blank or all-space input becomes DBNull and nothing is saved. Any other text is trimmed and
    ''' written back, and then the whole table is sent to the database at once, so pending new rows
    ''' and other edits go with it. For example, "  EAST " is stored as "EAST".
    ''' </summary>
    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        With Me.DataGridView
            Dim str As String = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))
            If str = "" Then
                .CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
            Else
                .CurrentRow.Cells(e.ColumnIndex).Value = str

                Try
                    Me.myBindingSource.EndEdit()
                    Me.myAdapter.Update(Me.myDataSet.Tables(0))
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        End With
    End Sub

    ''' <summary>
    ''' Forces upper case while the user types in any text cell editor.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddNewRecord()

    End Sub

    ''' <summary>
    ''' Returns True only when no exception occurs, which includes an empty grid where nothing is
    ''' saved. Validate and EndEdit first commit the cell and row being edited, so they count in
    ''' HasChanges.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If Me.DataGridView.Rows.Count > 0 Then
                Me.Validate()
                Me.myBindingSource.EndEdit()

                If Me.myDataSet.HasChanges Then
                    Me.myAdapter.Update(Me.myDataSet.Tables(0))
                    ' Rows added on this form keep a null idgroup_area until saved. The insert
                    ' command brings each new row's idgroup_area back into its row, so no row is left
                    ' without a key and Find finds none. Were one left, the key from GetLastID would
                    ' go into the first such row, so later edits of it find the database row.
                    Dim i As Integer = Me.myBindingSource.Find("idgroup_area", DBNull.Value)
                    If i >= 0 Then
                        Dim myid As String = GetLastID()
                        Me.DataGridView.Rows(i).Cells("idgroup_area").Value = myid
                    End If
                End If
            End If

            SaveDataTable = True

        Catch ex As Exception
            ' Errors are sorted by words in their message text. On a duplicate, the first unsaved
            ' row with no key is removed from the grid, so the remaining changes can be saved
            ' again.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
                Dim i As Integer = Me.myBindingSource.Find("idgroup_area", DBNull.Value)
                If i >= 0 Then
                    Me.myBindingSource.RemoveAt(i)
                End If
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' Restores the cursor whether the save worked or not.
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' A False result brings a second message after the one SaveDataTable already showed in its
    ''' catch. In every case the navigator is enabled again and the close button reads Close.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            Dim ok As Boolean = SaveDataTable()
            If ok = False Then
                MsgBox("Save not successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        Finally
            Me.BindingNavigator.Enabled = True
            Me.btnClose.Text = "Close"
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' The current row is removed only when gbAdminStatus is True, at least one row is
            ' loaded and the user confirms, with No as the default button. The deletion is then
            ' written straight to the database.
            If gbAdminStatus = False Then Exit Sub
            If Me.myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                Me.myBindingSource.RemoveCurrent()
                Me.myBindingSource.EndEdit()
                Me.myAdapter.Update(Me.myDataSet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            ' The new row gets no key and no description, while its entry date, closed flag, user
            ' and project are filled in. It exists only in the dataset until a nonblank cell edit
            ' or Save runs Update. MoveLast selects it, and the grid gets focus for typing.
            Dim drowNew As DataRow = Me.myDataSet.Tables(0).NewRow()
            drowNew.Item("idgroup_area") = DBNull.Value
            drowNew.Item("group_area") = DBNull.Value
            drowNew.Item("date_entered") = GetServerDate()
            drowNew.Item("closed") = False
            drowNew.Item("date_closed") = DBNull.Value
            drowNew.Item("idusers") = gsUserID
            drowNew.Item("idproject") = ProjectID
            Me.myDataSet.Tables(0).Rows.Add(drowNew)
            Me.myBindingSource.MoveLast()
            Me.DataGridView.Focus()
        Catch ex As Exception
            ' Errors are sorted by words in their message text, as in the save paths.
            If ex.Message Like "*Column*" Then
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
    ''' Commits any edit in progress and, if the dataset then has changes, asks whether to save
    ''' them. On Yes the whole table is updated; on No the changes stay pending in the dataset.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            Me.myBindingSource.EndEdit()
            If Me.myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(Me.myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Closes the form, as the Close button does.
    ''' </summary>
    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        Me.Close()
    End Sub

End Class
