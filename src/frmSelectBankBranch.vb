' Shows the branches of one bank in an editable grid, lets the user add, edit, delete and save
' them, and returns the chosen branch to the caller. The caller sets idbank_pass before the form
' is shown. On Shown the adapter is built, and FillData loads rows matching that bank and the
' search text into a DataSet. One BindingSource connects that DataSet to the grid and the
' navigator. Adding a row starts an edit mode that Save or Cancel ends. Enter, a double click or
' Select copies three cells into fields that the caller reads through the *_return properties,
' then sets DialogResult to OK.
Imports MySql.Data.MySqlClient

Public Class frmSelectBankBranch
    ''' <summary>
    ''' Replaced in the Shown handler; every fill, insert, update and delete after that goes through
    ''' this adapter.
    ''' </summary>
    Private myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' After each fill it holds one table at index 0, and that table is shared by the grid, the
    ''' navigator and the save and delete code.
    ''' </summary>
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private idBank As String
    ''' <summary>
    ''' Filled only when a row is selected; they remain Nothing if the form closes any other way.
    ''' </summary>
    Private check_type, idbank_branch, branch As String

    Public WriteOnly Property idbank_pass()
        Set(ByVal value)
            idBank = value
        End Set
    End Property
    Public ReadOnly Property check_type_return()
        Get
            Return check_type
        End Get
    End Property
    Public ReadOnly Property idbank_branch_return()
        Get
            Return idbank_branch
        End Get
    End Property
    Public ReadOnly Property branch_return()
        Get
            Return branch
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The label reads "Cancel" only in the add mode set by AddNewRecord. Unsaved new rows are
        ' found by their null idbank_branch, because the key stays null until SaveDataTable writes
        ' it. Find runs again after each removal because positions shift, and the loop stops when
        ' Find returns -1.
        If btnClose.Text = "Cancel" Then
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
            TextBoxSearch.Enabled = True
            ButtonSelect.Enabled = True
            Dim intPos = myBindingSource.Find("idbank_branch", System.DBNull.Value)
            While intPos >= 0
                myBindingSource.RemoveAt(intPos)
                intPos = myBindingSource.Find("idbank_branch", System.DBNull.Value)
            End While
            ' A DialogResult of None keeps a modal form open, so Cancel only leaves add mode.
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            Me.Close()
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView)
        ' Columns are bound by DataPropertyName. The hidden ones keep the key, bank and audit
        ' fields reachable by name for Find, the selection handlers and AddNewRecord.
        With DataGridView
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "idbank_branch", .HeaderText = "idbank_branch", .Name = "idbank_branch", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "idbank", .HeaderText = "idbank", .Name = "idbank", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "branch", .HeaderText = "Description", .Name = "branch", .Width = 100, .MaxInputLength = 25, .SortMode = DataGridViewColumnSortMode.NotSortable, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            ' MaxInputLength 1 limits clearing days to one typed character, such as 3.
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "clearing_days", .HeaderText = "Clearing Days", .Name = "clearing_days", .Width = 50, .MaxInputLength = 1, .SortMode = DataGridViewColumnSortMode.NotSortable})

            ' Check type is picked from the list L or R; new rows default to L.
            Dim checkTypeColumn As New DataGridViewComboBoxColumn
            With checkTypeColumn
                .DataPropertyName = "check_type"
                .HeaderText = "Check Type"
                .Name = "check_type"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Items.Add("L")
                .Items.Add("R")
                .FlatStyle = FlatStyle.Flat
            End With
            .Columns.Add(checkTypeColumn)

            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "date_entered", _
                                                            .HeaderText = "date_entered", .Name = "date_entered", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "closed", _
                                                             .HeaderText = "closed", .Name = "closed", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "date_closed", _
                                                             .HeaderText = "date_closed", .Name = "date_closed", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "idusers", _
                                                             .HeaderText = "idusers", .Name = "idusers", .Visible = False})
        End With
    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmSelectBank_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Tab moves to the grid, the keypad divide key to the search box, keypad plus adds a row,
        ' and Ctrl+S saves.
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
        If e.KeyCode = Keys.Add Then
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        ' ButtonSelect.Enabled is false in add mode, so Enter cannot return a row while a new one
        ' is being edited.
        If e.KeyCode = Keys.Enter AndAlso ButtonSelect.Enabled AndAlso myDataSet.Tables(0).Rows.Count > 0 Then
            idbank_branch = DataGridView.CurrentRow.Cells("idbank_branch").Value
            branch = DataGridView.CurrentRow.Cells("branch").Value
            check_type = DataGridView.CurrentRow.Cells("check_type").Value
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets the form paint before the query runs; any failure while building the
            ' adapter or loading is shown in a message box.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_BankBranch()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables drops any unsaved edits and makes the fill create a new table at
            ' index 0. The search text is wrapped for a contains match: "main" becomes "%main%",
            ' and an empty box gives "%%", which matches every branch of the bank.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idbank").Value = idBank
            myAdapter.SelectCommand.Parameters("@branch").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "branch")
            ' The bindings are set again after every fill because the old table was removed.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSearch.TextChanged
        ' Re-queries on every keystroke. The search box is disabled in add mode, so a refill
        ' cannot discard the new row.
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSelect.Click
        Try
            ' If no table was loaded, Tables(0) throws and the message box shows the error. The
            ' Finally block restores the navigator and the Close label whether or not a row was
            ' chosen.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                idbank_branch = DataGridView.CurrentRow.Cells("idbank_branch").Value
                branch = DataGridView.CurrentRow.Cells("branch").Value
                check_type = DataGridView.CurrentRow.Cells("check_type").Value
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
        End Try
    End Sub
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        ' A double click on cell content follows the same path as the Select button.
        ButtonSelect.PerformClick()
    End Sub


    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        ' The grid can reuse one editing TextBox for different columns. The handler is removed
        ' before it is added so it never attaches twice, and it is removed for other columns so
        ' the numeric filter applies only to clearing_days.
        If TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                If Me.DataGridView.CurrentRow.Cells("clearing_days").Selected Then
                    RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                    AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                Else
                    RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Ctrl+Down adds a row, and Ctrl+S saves, as they do at form level.
                ButtonSelect.PerformClick()
        End Select
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddNewBank.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to save or the save succeeds, and False after an error
    ''' has been shown. Validate and EndEdit push the cell being edited into its DataRow so
    ''' HasChanges can see it.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim bFlag As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridView.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    'retrieve the ID number of the new record just saved and save it again to the grid view as hidden column
                    Dim intPos = myBindingSource.Find("idbank_branch", DBNull.Value)
                    If intPos >= 0 Then
                        Dim id = GetLastID()
                        DataGridView.Rows(intPos).Cells("idbank_branch").Value = id
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            bFlag = True
        Catch myEx As Exception
            ' Like with wildcards matches any message that contains the word, for example a
            ' database error that names an empty column.
            If myEx.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myEx.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(myEx.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return bFlag
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' When the save fails, the form stays in add mode so the user can correct the row; on
            ' success the controls are restored.
            If Not SaveDataTable() Then
                MsgBox("Save not successful.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
            TextBoxSearch.Enabled = True
            ButtonSelect.Enabled = True
        Catch myEx As Exception
            If myEx.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myEx.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(myEx.Message)
            End If
        Finally
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Only admins can delete. The confirmation defaults to No. RemoveCurrent marks the row
            ' deleted, and Update sends the delete at once.
            If Not gbAdminStatus Then Exit Sub
            If myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
            End If
        Catch myEx As Exception
            MsgBox(myEx.Message)
        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            ' Saving first commits pending edits and gives any earlier new row its key; if that
            ' save fails, no row is added.
            If Not SaveDataTable() Then Exit Sub
            Dim drow As DataRow
            drow = myDataSet.Tables(0).NewRow
            drow("idbank_branch") = System.DBNull.Value
            drow("idbank") = idBank
            drow("branch") = System.DBNull.Value
            ' Defaults for a new row: 3 clearing days, check type L, open, dated by GetServerDate
            ' and stamped with gsUserID.
            drow("clearing_days") = 3
            drow("check_type") = "L"
            drow("date_entered") = GetServerDate()
            drow("closed") = False
            drow("date_closed") = System.DBNull.Value
            drow("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(drow)
            ' The new row was appended to the table, so MoveLast makes it current. Navigation,
            ' search and Select are then locked until Save or Cancel.
            myBindingSource.MoveLast()
            DataGridView.Focus()
            BindingNavigator.Enabled = False
            btnClose.Text = "Cancel"
            TextBoxSearch.Enabled = False
            ButtonSelect.Enabled = False
        Catch myEx As Exception
            If myEx.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myEx.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myEx.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(myEx.Message)
            End If
        End Try
    End Sub
End Class
