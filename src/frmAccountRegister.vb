' Maintains account register rows for the current project in a grid bound through one
' BindingSource to a DataSet that a MySQL adapter fills and updates. Load reads the document type
' and the user's add right, Shown builds the adapter and does the first fill, and every search
' keystroke refills. Adding a row puts the form into a pending state (Close becomes Cancel;
' search, navigator and Add are disabled). The state ends when Save_Account gives the row a
' document and saves it, or when Cancel frees that document and drops the row. A null
' idaccount_register is the shared marker for a row not yet saved, and AddNewRecord,
' SaveDataTable, Save_Account and Cancel all search for it. Closing the form offers to save
' pending changes and stays open if that save throws.
Imports System.Data
Imports MySql.Data.MySqlClient

Public Class frmAccountRegister

    Dim myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' FillData clears this set and refills it, so all other code reaches the data only through
    ''' Tables(0).
    ''' </summary>
    Dim myDataSet As New DataSet
    ''' <summary>
    ''' The grid and the navigator share this source, so a row position here is also the row index
    ''' in DataGridView1. Every column is NotSortable, which keeps the two orders the same.
    ''' </summary>
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Set once in BasicForm_Load; together with gbAdminStatus it gates adding, saving and
    ''' ButtonDelete.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Looked up by name in BasicForm_Load and passed to GetAvailableAccountDoc when a new row
    ''' needs a document.
    ''' </summary>
    Dim DocType_ID As String = ""
    ''' <summary>
    ''' CheckforChanges sets this True just before Update and back to False only after Update
    ''' returns. If Update throws, it stays True and BasicForm_FormClosing cancels the close.
    ''' </summary>
    Dim SaveFailed As Boolean = False

    ''' <summary>
    ''' The three selector dialogs are created once and shown modally each time, so every lookup
    ''' reuses the same instance and reads its *_return properties after OK.
    ''' </summary>
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectAccountSubsidiary As New frmSelectAccountSubsidiary
    Dim fSelectModePayment As New frmSelectModePayment

    ''' <summary>
    ''' The button doubles as Cancel while a new row is pending. Cancel releases the row's document,
    ''' drops the unsaved rows and leaves the pending state; otherwise it closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            If btnClose.Text = "Cancel" Then
                btnClose.Text = "Close"
                TextBoxSearch.Enabled = True
                BindingNavigator1.Enabled = True
                ButtonAdd.Enabled = True

                Dim iddoc_num As String = ""
                ' The first row with a null key is the pending new row. It can already hold an
                ' iddoc_num if Save_Account assigned a document but the save then failed, and that
                ' document must be released.
                Dim fnew As Integer = myBindingSource.Find("idaccount_register", DBNull.Value)
                If fnew >= 0 AndAlso Not IsDBNull(CType(myBindingSource(fnew), DataRowView)("iddoc_num")) Then
                    iddoc_num = CType(myBindingSource(fnew), DataRowView)("iddoc_num")
                End If
                ' Runs even when no document was taken, in which case the empty string is passed.
                If Not Unused_AR_Document(iddoc_num) Then
                    MsgBox("Un-using document failed.", MsgBoxStyle.Exclamation, Me.Text)
                End If

                ' Find is repeated after each RemoveAt because removing a row shifts the positions
                ' of those after it. The loop ends once no row with a null key is left.
                Dim fequal As Integer = myBindingSource.Find("idaccount_register", DBNull.Value)
                While fequal >= 0
                    myBindingSource.RemoveAt(fequal)
                    fequal = myBindingSource.Find("idaccount_register", DBNull.Value)
                End While

            Else
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Builds every grid column by hand, binding each to a DataTable column by DataPropertyName.
    ''' The key and id columns stay hidden but must exist, because the save and select code reads
    ''' and writes them through Cells("name").
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView1)

        With DataGridView1
            .Dock = DockStyle.Fill

            ' A null value in this column marks a row that has not yet been written to the
            ' database.
            Dim idaccount_register As New DataGridViewTextBoxColumn
            With idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            Dim idproject As New DataGridViewTextBoxColumn
            With idproject
                .DataPropertyName = "idproject"
                .HeaderText = "idproject"
                .Name = "idproject"
                .Visible = False
            End With

            Dim iddoc_num As New DataGridViewTextBoxColumn
            With iddoc_num
                .DataPropertyName = "iddoc_num"
                .HeaderText = "iddoc_num"
                .Name = "iddoc_num"
                .Visible = False
            End With

            Dim doc_date As New DataGridViewTextBoxColumn
            With doc_date
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' "d" shows the short date only, dropping any time part that GetServerDate may
                ' carry.
                .DefaultCellStyle.Format = "d"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .ReadOnly = True
            End With

            Dim idgl4 As New DataGridViewTextBoxColumn
            With idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            Dim idclient As New DataGridViewTextBoxColumn
            With idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            Dim idusers As New DataGridViewTextBoxColumn
            With idusers
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .Visible = False
            End With

            Dim sched_payment As New DataGridViewTextBoxColumn
            With sched_payment
                .DataPropertyName = "sched_payment"
                .HeaderText = "Schedule"
                .Name = "sched_payment"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' "n2" shows two decimals with group separators, e.g. 1500 displays as 1,500.00
                ' under an English culture.
                .DefaultCellStyle.Format = "n2"
            End With

            Dim idmodepayment As New DataGridViewTextBoxColumn
            With idmodepayment
                .DataPropertyName = "idmodepayment"
                .HeaderText = "idmodepayment"
                .Name = "idmodepayment"
                .Visible = False
            End With

            Dim forwarded As New DataGridViewCheckBoxColumn
            With forwarded
                .DataPropertyName = "forwarded"
                .HeaderText = "forwarded"
                .Name = "forwarded"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .Visible = False
            End With

            ' Read-only to typing; only DataGridView1_CellClick changes it, after a confirmation,
            ' and only for administrators.
            Dim closed As New DataGridViewCheckBoxColumn
            With closed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .ReadOnly = True
            End With

            Dim posted As New DataGridViewCheckBoxColumn
            With posted
                .DataPropertyName = "posted"
                .HeaderText = "Posted"
                .Name = "posted"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .ReadOnly = True
            End With

            Dim last_update As New DataGridViewTextBoxColumn
            With last_update
                .DataPropertyName = "last_update"
                .HeaderText = "last_update"
                .Name = "last_update"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            Dim date_created As New DataGridViewTextBoxColumn
            With date_created
                .DataPropertyName = "date_created"
                .HeaderText = "date_created"
                .Name = "date_created"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            Dim forward_balance As New DataGridViewTextBoxColumn
            With forward_balance
                .DataPropertyName = "forward_balance"
                .HeaderText = "forward_balance"
                .Name = "forward_balance"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            Dim doc_num As New DataGridViewTextBoxColumn
            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference Number"
                .Name = "doc_num"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
            End With

            Dim client_code As New DataGridViewTextBoxColumn
            With client_code
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Width = 100
            End With

            Dim account_name As New DataGridViewTextBoxColumn
            With account_name
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            Dim gl4_name As New DataGridViewTextBoxColumn
            With gl4_name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Width = 150
            End With

            Dim modepayment As New DataGridViewTextBoxColumn
            With modepayment
                .DataPropertyName = "modepayment"
                .HeaderText = "Mode"
                .Name = "modepayment"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
            End With

            Dim holdout As New DataGridViewTextBoxColumn
            With holdout
                .DataPropertyName = "holdout"
                .HeaderText = "Hold-out"
                .Name = "holdout"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .ReadOnly = True
            End With
            ' The Add order sets the initial column order. FillData then reassigns DisplayIndex
            ' for the visible columns, so the order seen on screen comes from there.
            .Columns.Add(idaccount_register)
            .Columns.Add(idproject)
            .Columns.Add(iddoc_num)
            .Columns.Add(doc_date)
            .Columns.Add(idgl4)
            .Columns.Add(idclient)
            .Columns.Add(idusers)
            .Columns.Add(sched_payment)
            .Columns.Add(holdout)
            .Columns.Add(idmodepayment)
            .Columns.Add(forwarded)
            .Columns.Add(closed)
            .Columns.Add(posted)
            .Columns.Add(last_update)
            .Columns.Add(date_created)
            .Columns.Add(forward_balance)
            .Columns.Add(doc_num)
            .Columns.Add(client_code)
            .Columns.Add(account_name)
            .Columns.Add(gl4_name)
            .Columns.Add(modepayment)

        End With
    End Sub

    ''' <summary>
    ''' SaveFailed is cleared first so a failure from an earlier attempt cannot block this close.
    ''' Answering No to the save prompt closes the form and discards the changes.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFailed = False
        CheckforChanges()
        If SaveFailed Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Ctrl+Down adds a row, Ctrl+S goes through ButtonSave so it follows the same path as a click,
    ''' and the keypad Divide key jumps to the search box.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
    ''' Users who are neither administrators nor hold the add right get a read-only grid; the add,
    ''' save and delete routines check the same rights again.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DocType_ID = GetDocTypeID("ACCOUNT REGISTER")
        AddRight = GetAddRight(gsUserID, "TRANSACTION-ACCOUNT REGISTER")
        If Not gbAdminStatus AndAlso Not AddRight Then
            DataGridView1.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' DoEvents lets the form finish painting before the first query runs. The adapter must be
    ''' created here, before FillData, because FillData reads its select parameters.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_AccountRegister()
            FillData(False)
            DataGridView1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With show_all the search text is wrapped in % wildcards, e.g. "AB" becomes "%AB%"; otherwise
    ''' the text is passed unchanged, which on first load is the empty search box.
    ''' </summary>
    Private Sub FillData(ByVal show_all As Boolean)
        Try
            ' Clearing the tables makes Fill build a fresh table at index 0 instead of merging
            ' into old rows. Any unsaved edits and pending rows are therefore discarded.
            myDataSet.Tables.Clear()

            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            If show_all Then
                myAdapter.SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"
            Else
                myAdapter.SelectCommand.Parameters("@client_code").Value = TextBoxSearch.Text
            End If

            myAdapter.Fill(myDataSet, "accountselect")

            ' The table object is new after every fill, so the binding source, grid and navigator
            ' are rebound each time.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

            ' Sets the on-screen order of the visible columns regardless of the order in which New
            ' added them.
            With DataGridView1
                .Columns("client_code").DisplayIndex = 0
                .Columns("account_name").DisplayIndex = 1
                .Columns("gl4_name").DisplayIndex = 2
                .Columns("doc_date").DisplayIndex = 3
                .Columns("doc_num").DisplayIndex = 4
                .Columns("sched_payment").DisplayIndex = 5
                .Columns("modepayment").DisplayIndex = 6
                .Columns("closed").DisplayIndex = 7
                .Columns("posted").DisplayIndex = 8
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Administrators only. The row is deleted in the database at once, and its document is then
    ''' marked unused so it can be issued again.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            If Not gbAdminStatus Then
                Exit Sub
            End If

            Dim confirmdelete As MsgBoxResult = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.Question, Me.Text)
            If confirmdelete = MsgBoxResult.Yes Then

                ' The document id is read before RemoveCurrent, because the current row is gone
                ' afterwards.
                Dim iddoc_num As String = ""
                If Not IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then
                    iddoc_num = DataGridView1.CurrentRow.Cells("iddoc_num").Value
                End If

                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

                Unused_AR_Document(iddoc_num)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Validate commits the cell being edited and EndEdit pushes the row into the DataTable;
    ''' without both, HasChanges would miss the last edit. Errors are matched by message text: one
    ''' containing "Column" is reported as an empty column, one containing "Duplicate" as a
    ''' duplicate entry, and anything else is shown raw.
    ''' </summary>
    Private Sub CheckforChanges()
        'Warn if there are unsaved changes and allow save
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                Dim msgboxresult As MsgBoxResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)
                If msgboxresult = MsgBoxResult.Yes Then
                    SaveFailed = True
                    myAdapter.Update(myDataSet.Tables(0))
                    SaveFailed = False
                    MsgBox("Saved successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Me.Text)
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
    ''' Returns True only when rows exist, the DataSet had changes and every Update succeeded. It
    ''' returns False when there is nothing to save or an exception was shown, and the cursor is
    ''' restored in every case.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim ret As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            'save datagridview data into datatable
            If DataGridView1.Rows.Count > 0 Then

                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then

                    ' Sends inserts, updates and deletes through the adapter's commands in one
                    ' call.
                    myAdapter.Update(myDataSet.Tables(0))

                    ' If a row's key is still null after the insert, the code fetches the new id
                    ' with GetLastID and writes it into the row. That makes the row Modified, so
                    ' the second Update pushes it through the update command. The index from Find
                    ' is used as a grid row index, which relies on grid and source staying in the
                    ' same order.
                    Dim fequal As Integer = myBindingSource.Find("idaccount_register", DBNull.Value)
                    If fequal >= 0 Then
                        Dim lastid As String = GetLastID()

                        DataGridView1.Rows(fequal).Cells("idaccount_register").Value = lastid
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))

                    End If
                    ret = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Saves only rows that already hold a document. A new row gets its document and first save
    ''' through Save_Account, which runs after an account is picked.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Save_Account_Edited()
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub
    ''' <summary>
    ''' Requires admin status or the add right. If the last row still has a null key, a new row is
    ''' already pending and no second one is added, so at most one unsaved row exists at a time.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If myDataSet.Tables(0).Rows.Count > 0 Then
                myBindingSource.MoveLast()

                ' The binding position is used as an index into the table's Rows, which holds only
                ' while both keep the same order.
                If IsDBNull(myDataSet.Tables(0).Rows(myBindingSource.Position).Item("idaccount_register")) Then
                    Exit Sub
                End If
            End If

            ' Defaults for a new row: the server's date for doc_date and date_created, the current
            ' user, a zero schedule, closed False and posted True. The client, account and forward
            ' balance stay null until they are chosen or saved.
            Dim newRow As DataRow = myDataSet.Tables(0).NewRow()
            newRow("idproject") = ProjectID

            newRow("doc_date") = GetServerDate()
            newRow("idgl4") = DBNull.Value
            newRow("idclient") = DBNull.Value
            newRow("idusers") = gsUserID
            newRow("sched_payment") = 0
            ' The mode id and its display text are set together, so the grid shows the mode
            ' without a lookup.
            newRow("idmodepayment") = 4
            newRow("modepayment") = "MONTHLY"
            newRow("forwarded") = False
            newRow("closed") = False
            newRow("posted") = True
            newRow("date_created") = GetServerDate()
            newRow("forward_balance") = DBNull.Value

            myDataSet.Tables(0).Rows.Add(newRow)
            myBindingSource.MoveLast()

            DataGridView1.Focus()
            ' Placing the cursor on client_code means the next Enter or double-click opens the
            ' client selector, the first step of filling the row.
            DataGridView1.CurrentCell = DataGridView1("client_code", DataGridView1.CurrentRow.Index)

            ' Enters the pending state that Cancel, Save_Account or Save_Account_Edited end later.
            btnClose.Text = "Cancel"

            TextBoxSearch.Enabled = False
            BindingNavigator1.Enabled = False
            ButtonAdd.Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Administrators toggle the closed flag by clicking its cell after confirming. The change
    ''' stays in the grid until a later save or the closing prompt writes it.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            If DataGridView1.Rows.Count <= 0 Then
                Exit Sub
            End If
            If Not gbAdminStatus Then
                Exit Sub
            End If

            Dim columname As String = DataGridView1.Columns(e.ColumnIndex).Name

            If columname = "closed" Then
                With DataGridView1.CurrentRow
                    If Not .Cells("closed").Value Then
                        Dim confirmclose As MsgBoxResult = MsgBox("Do you want to CLOSE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)
                        If confirmclose = MsgBoxResult.Yes Then
                            .Cells("closed").Value = True
                            MsgBox("Item was closed.", MsgBoxStyle.Information, Me.Text)
                        End If
                    Else
                        Dim confirmclose As MsgBoxResult = MsgBox("Do you want to UNCLOSE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)
                        If confirmclose = MsgBoxResult.Yes Then
                            .Cells("closed").Value = False
                            MsgBox("Item was unclosed.", MsgBoxStyle.Information, Me.Text)
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a selector by the selected cell: either client column opens the client dialog,
    ''' gl4_name the account dialog and modepayment the payment mode dialog. Enter in
    ''' DataGridView1_KeyDown uses the same mapping and also saves from sched_payment.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.Rows.Count <= 0 Then
            Exit Sub
        End If

        With DataGridView1.CurrentRow
            If .Cells("account_name").Selected Or .Cells("client_code").Selected Then
                UpdateAccountName()

            ElseIf .Cells("gl4_name").Selected Then
                UpdateAccountSubsidiary()

            ElseIf .Cells("modepayment").Selected Then
                UpdateModePayment()

            End If
        End With

    End Sub

    ''' <summary>
    ''' Every change in the text refills the grid from the database, so any unsaved edits are
    ''' discarded. A blank or whitespace-only box takes the non-wildcard branch.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        If Not Trim(TextBoxSearch.Text) = "" Then
            FillData(True)
        Else
            FillData(False)
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen client's id, code and name into the current row without saving. It then
    ''' moves the cursor to gl4_name, so the next Enter opens the account selector.
    ''' </summary>
    Private Sub UpdateAccountName()
        Try
            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With DataGridView1
                    .CurrentRow.Cells("idclient").Value = fSelectClient.Idclient_return
                    .CurrentRow.Cells("client_code").Value = fSelectClient.client_code_return
                    .CurrentRow.Cells("account_name").Value = fSelectClient.client_name_return
                    .CurrentCell = .CurrentRow.Cells("gl4_name")
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' After setting the account, Save_Account runs. For a new row this is the step that takes a
    ''' document and first writes the row, and it stops with a message if no client has been chosen
    ''' yet.
    ''' </summary>
    Private Sub UpdateAccountSubsidiary()
        Try
            If fSelectAccountSubsidiary.ShowDialog = Windows.Forms.DialogResult.OK Then
                With DataGridView1
                    .CurrentRow.Cells("idgl4").Value = fSelectAccountSubsidiary.Idgl4_return
                    .CurrentRow.Cells("gl4_name").Value = fSelectAccountSubsidiary.gl4_name_return
                    .CurrentCell = .CurrentRow.Cells("sched_payment")
                End With

                Save_Account()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Save_Account_Edited skips rows without a document, so on a pending new row the chosen mode
    ''' only waits in the grid until the row is saved.
    ''' </summary>
    Private Sub UpdateModePayment()
        Try
            If fSelectModePayment.ShowDialog = Windows.Forms.DialogResult.OK Then
                With DataGridView1
                    .CurrentRow.Cells("idmodepayment").Value = fSelectModePayment.idmodepayment_return
                    .CurrentRow.Cells("modepayment").Value = fSelectModePayment.modepayment_return
                End With

                Save_Account_Edited()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Down on the last row adds a new row, and AddNewRecord itself refuses if one is already
    ''' pending. Up on the last row removes it when it still has no client, discarding an empty new
    ''' row. SuppressKeyPress stops the grid from also moving the selection.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                Dim last_row As Integer = myDataSet.Tables(0).Rows.Count - 1
                If last_row = myBindingSource.Position Then
                    AddNewRecord()
                End If
            Case Keys.Up
                If DataGridView1.RowCount <= 0 Then
                    Exit Sub
                End If
                Dim last_row As Integer = myDataSet.Tables(0).Rows.Count - 1
                If last_row = myBindingSource.Position Then
                    If IsDBNull(myDataSet.Tables(0).Rows(myBindingSource.Position).Item("idclient")) Then
                        myBindingSource.RemoveCurrent()
                        e.SuppressKeyPress = True
                        DataGridView1.Refresh()
                    End If
                End If
        End Select

        ' Enter dispatches like a double-click, and on sched_payment it saves the edited amount.
        If e.KeyCode = Keys.Enter Then
            If DataGridView1.Rows.Count <= 0 Then
                Exit Sub
            End If
            With DataGridView1.CurrentRow
                If .Cells("account_name").Selected Or .Cells("client_code").Selected Then
                    UpdateAccountName()
                ElseIf .Cells("gl4_name").Selected Then
                    UpdateAccountSubsidiary()
                ElseIf .Cells("modepayment").Selected Then
                    UpdateModePayment()
                ElseIf .Cells("sched_payment").Selected Then
                    Save_Account_Edited()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sets used to '0' on the given doc_num row through a parameterized command on the shared
    ''' myConn, which must already be open. Returns True when the command ran without throwing;
    ''' otherwise it shows the error and returns False. The command is disposed in Finally on both
    ''' paths.
    ''' </summary>
    Private Function Unused_AR_Document(ByVal iddoc_num As String) As Boolean
        Dim ret As Boolean = False
        Dim comm As New MySqlCommand
        Try
            comm.Connection = myConn

            comm.CommandText = "UPDATE doc_num SET used='0' WHERE iddoc_num=@iddoc_num "
            comm.Parameters.AddWithValue("@iddoc_num", iddoc_num)
            comm.ExecuteNonQuery()
            ret = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            comm.Dispose()
        End Try
        Return ret
    End Function

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Brings an existing help window with the same title to the front, or opens a new MDI child
    ''' showing an HTML page under the application's startup folder.
    ''' </summary>
    Private Sub F1Help()
        Try
            For Each myform As Form In MDIParent1.MdiChildren
                If myform.Text = "How to Receive Collection" Then
                    myform.BringToFront()
                    Exit Sub
                End If
            Next
            Dim myhelp As New frmHelp
            myhelp.url_wp = Application.StartupPath + "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            myhelp.Text = "How to Receive Collection"
            myhelp.MdiParent = MDIParent1
            myhelp.Show()
            myhelp.Focus()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Every path through the Try block ends in Exit Sub, so this loop is reached only after
        ' the Try block has thrown and the error has been shown.
        For Each myform As Form In MDIParent1.MdiChildren
            If myform.Text = "Collection Hot Keys" Then
                myform.BringToFront()
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same reuse-or-open pattern as F1Help. Focusing the browser control sends keystrokes to the
    ''' page.
    ''' </summary>
    Private Sub HotKeys()
        For Each myform As Form In MDIParent1.MdiChildren
            If myform.Text = "Collection Hot Keys" Then
                myform.BringToFront()
                Exit Sub
            End If
        Next
        Dim myhelp As New frmHelp
        myhelp.url_wp = Application.StartupPath + "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        myhelp.Text = "Collection Hot Keys"
        myhelp.MdiParent = MDIParent1
        myhelp.Show()
        myhelp.Focus()
        myhelp.WebBrowser1.Focus()
    End Sub

    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ''' <summary>
    ''' Saves the current row in order: check rights and rows, require a client, default an empty
    ''' schedule to 0.00, take a free document if the row has none, then save. If no document is
    ''' free, the row stays pending and nothing is written.
    ''' </summary>
    Private Sub Save_Account()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If
            If DataGridView1.Rows.Count <= 0 Then
                Exit Sub
            End If

            'check for client
            If IsDBNull(DataGridView1.CurrentRow.Cells("idclient").Value) Then
                MsgBox("No Client. Please select and try again.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("sched_payment").Value) Then
                DataGridView1.CurrentRow.Cells("sched_payment").Value = "0.00"
            End If

            If IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then
                ' The new instance is replaced at once by the function's result. A null
                ' idaccount_register on that result means no document is available.
                Dim myDoc As ACCOUNT_REGISTER_ITEMS
                myDoc = New ACCOUNT_REGISTER_ITEMS
                myDoc = GetAvailableAccountDoc(DocType_ID)
                If myDoc.idaccount_register Is Nothing Then
                    MsgBox("No available document. Please issue document.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                Else
                    ' The returned item's idaccount_register goes into iddoc_num and its doc_num
                    ' into the visible reference column.
                    DataGridView1.CurrentRow.Cells("iddoc_num").Value = myDoc.idaccount_register
                    DataGridView1.CurrentRow.Cells("doc_num").Value = myDoc.doc_num
                End If
            End If

            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            Else
                Exit Sub
            End If
            ' The pending state ends only after a successful save; a failed save leaves the row
            ' pending so the user can retry or cancel.
            btnClose.Text = "Close"
            TextBoxSearch.Enabled = True
            BindingNavigator1.Enabled = True
            ButtonAdd.Enabled = True

            ' A saved row received its key from SaveDataTable, so this loop only drops rows that
            ' are still unsaved.
            Dim fequal As Integer = myBindingSource.Find("idaccount_register", DBNull.Value)
            While fequal >= 0
                myBindingSource.RemoveAt(fequal)
                fequal = myBindingSource.Find("idaccount_register", DBNull.Value)
            End While

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Saves edits only to rows that already hold a document; rows without iddoc_num are skipped
    ''' without a message. The pending-state controls are reset even when SaveDataTable returns
    ''' False, for example when there were no changes.
    ''' </summary>
    Private Sub Save_Account_Edited()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If
            If DataGridView1.Rows.Count <= 0 OrElse IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then
                Exit Sub
            End If

            If IsDBNull(DataGridView1.CurrentRow.Cells("sched_payment").Value) Then
                DataGridView1.CurrentRow.Cells("sched_payment").Value = "0.00"
            End If

            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
            btnClose.Text = "Close"
            TextBoxSearch.Enabled = True
            BindingNavigator1.Enabled = True
            ButtonAdd.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected rows when full-row selection produced any, otherwise the current row,
    ''' then writes the deletes. If the save fails, the grid is refilled from the database so the
    ''' removed rows come back. Unlike ToolStripButtonDelete_Click, it does not call
    ''' Unused_AR_Document.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If
            If DataGridView1.Rows.Count <= 0 Then
                Exit Sub
            End If

            Dim confirmdelete As MsgBoxResult = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.Question, Me.Text)
            If confirmdelete = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                If DataGridView1.SelectedRows.Count > 0 Then
                    ' Removing a row from the bound grid removes it from the binding source, which
                    ' marks the DataRow for deletion when SaveDataTable runs.
                    For Each selrow As DataGridViewRow In DataGridView1.SelectedRows
                        DataGridView1.Rows.Remove(selrow)
                    Next
                Else
                    myBindingSource.RemoveCurrent()
                End If

                If SaveDataTable() Then
                    MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
                Else
                    MsgBox("Delete failed.", MsgBoxStyle.Information, Me.Text)
                    If Not Trim(TextBoxSearch.Text) = "" Then
                        FillData(True)
                    Else
                        FillData(False)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Full-row selection lets several whole rows be selected for ButtonDelete_Click; row-header
    ''' selection is the default mode.
    ''' </summary>
    Private Sub CheckBoxMultiRowDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMultiRowDelete.CheckedChanged
        If CheckBoxMultiRowDelete.Checked Then
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Else
            DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        End If
    End Sub

End Class
