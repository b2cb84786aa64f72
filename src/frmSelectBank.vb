' A dialog that lists bank records from a MySQL table, filtered by a search box, and lets the user
' pick one, add rows, save or delete. The adapter built when the form is shown fills a DataSet
' whose first table backs one BindingSource, which the grid and the navigator share; every later
' fill, save and delete works through that same table. Picking a row copies its idbank and
' bankname into fields that callers read through read-only properties once the dialog returns OK.
' Adding a row locks navigation, search and select, and turns Close into Cancel until a save
' succeeds or Cancel drops the unsaved rows.
Imports MySql.Data.MySqlClient
Public Class frmSelectBank
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    Private idloan As String
    Private doc_num As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String

    ''' <summary>
    ''' Set from the current grid row only when the user picks a row, just before DialogResult
    ''' becomes OK.
    ''' </summary>
    Private idbank As String
    Private client_code As String
    Private bankname As String

    'voucher entries
    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property
    Public ReadOnly Property doc_num_return()
        Get
            Return doc_num
        End Get
    End Property
    Public ReadOnly Property Idgl4_return()
        Get
            Return idgl4
        End Get
    End Property
    Public ReadOnly Property gl4_code_return()
        Get
            Return gl4_code
        End Get
    End Property
    Public ReadOnly Property gl4_name_return()
        Get
            Return gl4_name
        End Get
    End Property
    '------------------------------


    Public ReadOnly Property Idbank_return()
        Get
            Return idbank
        End Get
    End Property
    Public ReadOnly Property client_code_return()
        Get
            Return client_code
        End Get
    End Property
    Public ReadOnly Property bankname_return()
        Get
            Return bankname
        End Get
    End Property
    ''' <summary>
    ''' While an add is pending this button reads Cancel. In that state it unlocks the controls and
    ''' discards every row whose idbank is still DBNull, which are the rows AddNewRecord made that
    ''' were never saved. Otherwise it closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
            TextBoxSearch.Enabled = True
            buttonSelect.Enabled = True
            Dim index As Integer
            ' Find runs again after each RemoveAt because removing a row shifts the later indexes.
            ' The loop ends when Find returns -1.
            index = myBindingSource.Find("idbank", DBNull.Value)
            Do While index >= 0
                myBindingSource.RemoveAt(index)
                index = myBindingSource.Find("idbank", DBNull.Value)
            Loop
            ' Keeps the dialog open after a cancel so the user can go on choosing.
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid columns by hand. Each DataPropertyName must match a column name in the
    ''' adapter's result. Only bankname is shown, and it fills the width.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(datagridview)
        ' Add any initialization after the InitializeComponent() call.
        With datagridview
            Dim dataGridViewid As New DataGridViewTextBoxColumn
            Dim DataGridViewDescription As New DataGridViewTextBoxColumn
            Dim dataGridViewdetails As New DataGridViewTextBoxColumn
            Dim dataGridViewClient As New DataGridViewTextBoxColumn
            Dim dataGridViewtype As New DataGridViewTextBoxColumn
            Dim dataGridViewstatus As New DataGridViewTextBoxColumn


            With dataGridViewid
                ' Hidden, but the select handlers still need it under this name, because they read
                ' CurrentRow.Cells("idbank").
                .DataPropertyName = "idbank"
                .HeaderText = "idbank"
                .Name = "idbank"
                .Visible = False
            End With
            With DataGridViewDescription
                .DataPropertyName = "bankname"
                .HeaderText = "Description"
                .Name = "bankname"
                .Width = 100
                ' Limits typing in the grid cell to 20 characters.
                .MaxInputLength = 20
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With
            With dataGridViewdetails
                .DataPropertyName = "date_entered"
                .HeaderText = "date_entered"
                .Name = "date_entered"
                .Visible = False
            End With
            With dataGridViewClient
                .DataPropertyName = "closed"
                .HeaderText = "closed"
                .Name = "closed"
                .Visible = False
            End With
            With dataGridViewtype
                .DataPropertyName = "date_closed"
                .HeaderText = "date_closed"
                .Name = "date_closed"
                .Visible = False
            End With
            With dataGridViewstatus
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .Visible = False
            End With
            .Columns.Add(dataGridViewid)
            .Columns.Add(DataGridViewDescription)
            .Columns.Add(dataGridViewdetails)
            .Columns.Add(dataGridViewClient)
            .Columns.Add(dataGridViewtype)
            .Columns.Add(dataGridViewstatus)

        End With


    End Sub


    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
    End Sub

    ''' <summary>
    ''' Sets up form-wide shortcuts. Tab moves to the grid, numpad Divide moves to search, Ctrl+Down
    ''' adds a row and Ctrl+S saves. Enter picks the current row only if rows exist and Select is
    ''' enabled, so it does nothing while an add is pending.
    ''' </summary>
    Private Sub frmSelectBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            datagridview.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
            e.Handled = True
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.Enter AndAlso myDataSet.Tables(0).Rows.Count > 0 AndAlso ButtonSelect.Enabled Then
            idbank = datagridview.CurrentRow.Cells("idbank").Value
            bankname = datagridview.CurrentRow.Cells("bankname").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' DoEvents lets the form paint before the query runs. The adapter is built once here, and the
    ''' first fill uses the empty search text, so the pattern "%%" matches every bank.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_Bank()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all tables first so that Fill makes a fresh "bank" table at index 0 instead of adding
    ''' rows to the old one. The search text is wrapped for a substring LIKE, so "nat" becomes
    ''' "%nat%". After each fill the binding source, grid and navigator are bound again to the new
    ''' table.
    ''' </summary>
    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@bankname").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "bank")
            myBindingSource.DataSource = myDataSet.Tables(0)
            datagridview.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each keystroke in the search box runs a new query.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    ''' <summary>
    ''' Does nothing when the result is empty. The Finally block unlocks the navigator and restores
    ''' the Close label whether or not a row was picked.
    ''' </summary>
    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        Try
            If myDataSet.Tables(0).Rows.Count > 0 Then
                idbank = datagridview.CurrentRow.Cells("idbank").Value
                bankname = datagridview.CurrentRow.Cells("bankname").Value
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
        End Try
    End Sub


    ''' <summary>
    ''' Double-clicking a cell runs the same pick logic as the Select button.
    ''' </summary>
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles datagridview.CellContentDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles datagridview.KeyDown

        Select Case e.KeyCode
            ' 13 is the Enter key code, so Enter in the grid picks the current row.
            Case 13
                Me.ButtonSelect.PerformClick()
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
    ''' Returns True unless an exception is thrown, so a save with no grid rows or no changes still
    ''' counts as a success. Validate and EndEdit move pending cell edits into the DataTable, so
    ''' HasChanges sees them. Update then sends the inserts, updates and deletes through the
    ''' adapter's commands.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim result As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If datagridview.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    Dim index As Integer
                    ' The insert command returns each new row's idbank, so new rows come back with
                    ' it. Find returns -1 unless a row still has none; only that first row takes GetLastID.
                    index = myBindingSource.Find("idbank", DBNull.Value)
                    If index >= 0 Then
                        Dim lastID As String = GetLastID()
                        ' Writes the fetched id into the grid cell of that row and commits it. The
                        ' second Update then sends that change to the database.
                        datagridview.Rows(index).Cells("idbank").Value = lastID
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            result = True
        Catch ex As Exception
            ' Matches the error text with Like wildcards, turning known database messages into
            ' short prompts. In every error case result stays False.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return result
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        Try
            ' SaveDataTable has already shown its own message. The controls are unlocked only
            ' when the save succeeds.
            If SaveDataTable() = False Then
                MsgBox("Save not successful.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Text)
            Else
                BindingNavigator.Enabled = True
                btnClose.Text = "Close"
                TextBoxSearch.Enabled = True
                buttonSelect.Enabled = True
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Works only when gbAdminStatus is True. The prompt defaults to No. RemoveCurrent marks the
    ''' row deleted, and Update sends the delete at once, with no Save step.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False Then Exit Sub
            If myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub
            Dim msg As MsgBoxResult
            msg = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text)
            If msg = MsgBoxResult.No Then
                ' Leaves without deleting anything.
                Exit Try
            End If
            Application.DoEvents()
            myBindingSource.RemoveCurrent()
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a row with a DBNull idbank. Cancel and SaveDataTable both look for that marker to
    ''' find unsaved rows. date_entered comes from GetServerDate, closed starts False and idusers
    ''' comes from gsUserID. MoveLast makes the new row current so the user can type the name.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            Dim row As DataRow = myDataSet.Tables(0).NewRow
            row("idbank") = DBNull.Value
            row("bankname") = DBNull.Value
            row("date_entered") = GetServerDate()
            row("closed") = False
            row("date_closed") = DBNull.Value
            row("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(row)
            myBindingSource.MoveLast()

            datagridview.Focus()

            ' Locks navigation, search and select, and turns Close into Cancel, until a save
            ' succeeds or the user cancels.
            BindingNavigator.Enabled = False
            btnClose.Text = "Cancel"
            TextBoxSearch.Enabled = False
            ButtonSelect.Enabled = False
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

End Class
