' Lets the user list, search, add, edit and delete rank descriptions in a MySQL table through one
' grid. The adapter built when the form is shown fills a dataset table, and one binding source
' shares that table with the grid and the navigator. FillData rebuilds the table whenever the
' search text changes. A new row starts with a null idrank, which marks it as pending: Cancel
' removes such rows, and a save writes the adapter's changes and then puts GetLastID's value into
' that row's idrank. The adapter sends changes on save, on delete and, after a prompt, on close,
' where a failed save keeps the form open.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class frmRank
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' CheckforChanges sets this flag and FormClosing reads it straight after, so it only has
    ''' meaning for the close in progress.
    ''' </summary>
    Dim SaveFailed As Boolean = False

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' The button reads "Cancel" only while a row added by AddNewRecord is pending. Its text is
        ' what selects between discarding that row and closing the form.
        If btnClose.Text = "Cancel" Then
            Me.BindingNavigator.Enabled = True
            btnClose.Text = "Close"
            Me.DialogResult = Windows.Forms.DialogResult.None
            Dim i As Integer
            ' Every row whose idrank is still DBNull has never been saved, so each one is removed.
            ' Find is run again after each removal because positions shift; the loop ends when
            ' Find returns -1.
            i = myBindingSource.Find("idrank", DBNull.Value)
            Do While i >= 0
                Me.myBindingSource.RemoveAt(i)
                i = myBindingSource.Find("idrank", DBNull.Value)
            Loop
        Else
            Me.Close()
        End If
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The shared grid setup runs before the columns below are added.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)

        ' Add any initialization after the InitializeComponent() call.
        With DataGridView
            ' Each column's DataPropertyName matches a field name that AddNewRecord writes, so the
            ' columns bind to the filled table by name. Only the rank column is shown.
            Dim colIdRank As New DataGridViewTextBoxColumn
            Dim colRank As New DataGridViewTextBoxColumn
            Dim colDateEntered As New DataGridViewTextBoxColumn
            Dim colClosed As New DataGridViewTextBoxColumn
            Dim colDateClosed As New DataGridViewTextBoxColumn
            Dim colIdUsers As New DataGridViewTextBoxColumn

            With colIdRank
                .DataPropertyName = "idrank"
                .HeaderText = "idrank"
                .Name = "idrank"
                .Visible = False
            End With

            With colRank
                .DataPropertyName = "rank"
                .HeaderText = "Description"
                .Name = "rank"
                .Width = 100
                ' Typing in the description cell stops at 20 characters.
                .MaxInputLength = 20
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            With colDateEntered
                .DataPropertyName = "date_entered"
                .HeaderText = "date_entered"
                .Name = "date_entered"
                .Visible = False
            End With

            With colClosed
                .DataPropertyName = "closed"
                .HeaderText = "closed"
                .Name = "closed"
                .Visible = False
            End With

            With colDateClosed
                .DataPropertyName = "date_closed"
                .HeaderText = "date_closed"
                .Name = "date_closed"
                .Visible = False
            End With

            With colIdUsers
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .Visible = False
            End With

            .Columns.Add(colIdRank)
            .Columns.Add(colRank)
            .Columns.Add(colDateEntered)
            .Columns.Add(colClosed)
            .Columns.Add(colDateClosed)
            .Columns.Add(colIdUsers)
        End With

    End Sub

    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' With unsaved changes the search text is kept, so the list is not reloaded over them.
        If Not myDataSet.HasChanges Then TextBoxSearch.Text = ""
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmClientType_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub frmSelectBank_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' e.Modifiers must equal Control exactly, so Ctrl+Shift+Down or Ctrl+Shift+S does not
        ' trigger these actions.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        ' Keys.Divide is the '/' key on the numeric keypad.
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectBank_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        Try
            ' Lets the form finish painting before the adapter is built and the first query runs.
            Application.DoEvents()

            ' Replaces the adapter created at the field declaration. FillData depends on the
            ' select command this one carries with an @rank parameter.
            myAdapter = CreateAdapterCommands_Rank()
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try

            ' Clearing first makes Fill create a fresh table, so Tables(0) is always the latest
            ' result and not rows merged into the old one. Any unsaved edits in the old table are
            ' discarded.
            myDataSet.Tables.Clear()

            ' The search text gets % appended. For example, typing "SG" sends "SG%", and an empty
            ' box sends "%".
            myAdapter.SelectCommand.Parameters("@rank").Value = TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "rank")

            ' The binding source, grid and navigator are pointed at the new table each time,
            ' because the old table object was removed from the dataset.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub DataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        With DataGridView
            Dim sValue As String
            ' Convert.ToString turns DBNull or Nothing into an empty string, so the value can be
            ' trimmed safely.
            sValue = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))

            ' A cell that is empty or only spaces is stored as DBNull, not as an empty string. For
            ' example, "  ab " is stored as "ab" and "   " is stored as DBNull.
            If sValue = "" Then
                .CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
            Else
                .CurrentRow.Cells(e.ColumnIndex).Value = sValue
            End If
        End With
    End Sub

    Private Sub DataGridView_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf (e.Control) Is TextBox Then
            ' Every text editing cell upper-cases what is typed, so descriptions are entered in
            ' capitals.
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
    

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddNewRecord()
    End Sub

    Private Function SaveDataTable() As Boolean
        Dim bReturnValue As Boolean = False

        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' With no rows there is nothing to save, and the function still returns True.
            If DataGridView.Rows.Count > 0 Then
                ' Validate and EndEdit commit the cell still being edited, so HasChanges can see
                ' it.
                Me.Validate()
                Me.myBindingSource.EndEdit()

                If myDataSet.HasChanges Then

                    myAdapter.Update(Me.myDataSet.Tables(0))
                    Dim idx As Integer
                    ' After Update the pending row's idrank is still DBNull in the local table.
                    ' The id from GetLastID is written into the grid cell at that binding-source
                    ' index, and only the first such row is updated.
                    idx = myBindingSource.Find("idrank", DBNull.Value)
                    If idx >= 0 Then
                        Dim gemp As String
                        gemp = GetLastID()
                        DataGridView.Rows(idx).Cells("idrank").Value = gemp
                    End If

                End If
            End If

            bReturnValue = True
            Return bReturnValue

        Catch ex As Exception
            ' The database error is recognised by a word in its message, matched with Like
            ' wildcards.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                Dim idx As Integer
                ' On a duplicate the pending row is dropped, so a fresh AddNewRecord does not
                ' collide with it again.
                idx = myBindingSource.Find("idrank", DBNull.Value)
                If idx >= 0 Then
                    myBindingSource.RemoveAt(idx)
                End If
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return bReturnValue
    End Function

    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click

        Try
            If SaveDataTable() = False Then
                MsgBox("Save not successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
            ' Only a save that went through ends the pending row's Cancel mode.
            Me.BindingNavigator.Enabled = True
            btnClose.Text = "Close"

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)

            Else
                MsgBox(ex.Message)
            End If
            Exit Sub
        End Try
    End Sub
    
    Private Sub ToolStripButtonTranDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Deleting is allowed only when gbAdminStatus is True; otherwise the click does
            ' nothing.
            If Not gbAdminStatus Then
                Exit Sub
            End If
            If myDataSet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", _
                      MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                      Me.Text) = MsgBoxResult.Yes Then

                Application.DoEvents()

                ' RemoveCurrent marks the current row deleted, and the Update below sends that
                ' deletion at once, with no separate save.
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
            ' Saving first means there is at most one pending row at a time. A failed save leaves
            ' the current edits in place and adds no row.
            If SaveDataTable() = False Then
                Exit Sub
            End If

            Dim dr As DataRow = myDataSet.Tables(0).NewRow

            ' A DBNull idrank is the marker that Cancel and SaveDataTable search for to find the
            ' unsaved row.
            dr("idrank") = DBNull.Value
            dr("rank") = DBNull.Value
            dr("date_entered") = GetServerDate()
            dr("closed") = False
            dr("date_closed") = DBNull.Value
            dr("idusers") = gsUserID
            Me.myDataSet.Tables(0).Rows.Add(dr)

            ' Moves the current position to the new row so typing starts there.
            Me.myBindingSource.MoveLast()
            DataGridView.Focus()

            ' The navigator stays disabled until a successful save or a Cancel turns it back on.
            Me.BindingNavigator.Enabled = False
            btnClose.Text = "Cancel"

            Exit Sub

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            Exit Sub
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' This is called from FormClosing. Answering No loses the changes; a save error sets
    ''' SaveFailed, so the close is cancelled and they are kept.
    ''' </summary>
    Private Sub CheckforChanges()
        ' The flag is reset first, so a failure from an earlier close attempt cannot block this
        ' one.
        SaveFailed = False
        Try
            Me.Validate()
            ' Commits any cell still in edit mode, so HasChanges includes it before the user is
            ' asked.
            Me.myBindingSource.EndEdit()

            If myDataSet.HasChanges Then

                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(Me.myDataSet.Tables(0))

                    MsgBox("Save successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                End If


            End If

            Exit Sub

        Catch ex As Exception
            SaveFailed = True
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            Exit Sub
        Finally

        End Try
    End Sub
End Class
