' Displays a client's co-maker records in a read-mostly grid, with each row showing a loan
' document, its date, the client, the account and an amount. The constructor builds the grid
' columns by hand. The Load handlers ensure two stored variables exist and set the edit rights.
' The Shown handler then builds the co-maker adapter and fills the grid filtered by Client_ID, so
' callers must set Client_ID_pass before the form is shown. A second adapter, data set and binding
' source back the save, prompt, delete and add routines, which all go through myAdapter and
' myDataSet.Tables(0).
Imports System.Data
Imports MySql.Data.MySqlClient

Public Class frmCoMaker
    ''' <summary>
    ''' General data set used by Prompt, CheckforChanges, SaveDataTable, ToolStripButtonDelete_Click
    ''' and AddNewRecord; FillData binds its first table to the grid and navigator.
    ''' </summary>
    Private myAdapter As MySqlDataAdapter = New MySqlDataAdapter()
    Private myDataSet As DataSet = New DataSet()
    Private myBindingSource As BindingSource = New BindingSource()
    
    ''' <summary>
    ''' Co-maker data set; BasicForm_Shown replaces this adapter with the one from
    ''' CreateAdapterCommands_Client_Comaker before FillData_Comaker fills and binds it.
    ''' </summary>
    Private myAdapterComaker As MySqlDataAdapter = New MySqlDataAdapter()
    Private myDataSetComaker As DataSet = New DataSet()
    Private myBindingSourceComaker As BindingSource = New BindingSource()

    Overloads WriteOnly Property Loan_ID_pass()
        Set(ByVal value)
            Loan_ID = value
        End Set
    End Property
    Private Loan_ID As String
    Overloads WriteOnly Property Client_ID_pass()
        Set(ByVal value)
            Client_ID = value
        End Set
    End Property
    Private Client_ID As String
    ''' <summary>
    ''' Stays False until BasicForm_Load runs; together with gbAdminStatus it gates saving, adding
    ''' and grid editing.
    ''' </summary>
    Private AddRight As Boolean = False
    Private idloan As String
    ''' <summary>
    ''' Lets the caller read idloan back after the form closes.
    ''' </summary>
    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property
    Private printing_font_size As String
    WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Columns are added explicitly and bound by DataPropertyName, so each one picks up the result
    ''' column of that name when a data source is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Set_DataGridview_Properties5(DataGridViewCoMaker)
        With DataGridViewCoMaker
            .Columns.Add(New DataGridViewTextBoxColumn() With _
             {.DataPropertyName = "doc_num", .HeaderText = "Loan", .Name = "doc_num", .Width = 100, _
              .MaxInputLength = 25, .SortMode = DataGridViewColumnSortMode.NotSortable, _
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet, .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
          {.DataPropertyName = "doc_date", .HeaderText = "Date", .Name = "doc_date", .Width = 100, _
           .MaxInputLength = 25, .SortMode = DataGridViewColumnSortMode.NotSortable, _
         .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet, .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
          {.DataPropertyName = "client_code", .HeaderText = "Code", .Name = "client_code", .Width = 100, _
           .MaxInputLength = 25, .SortMode = DataGridViewColumnSortMode.NotSortable, _
         .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet, .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
          {.DataPropertyName = "account_name", .HeaderText = "Name", .Name = "account_name", .Width = 100, _
           .MaxInputLength = 25, .SortMode = DataGridViewColumnSortMode.NotSortable, _
         .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill, .ReadOnly = True})
            ' The column is named gl4_name but binds to short_name, so code must address it as
            ' gl4_name while the data column is short_name.
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                 {
                    .DataPropertyName = "short_name",
                     .HeaderText = "Account",
                     .Name = "gl4_name",
                     .Width = 150,
                     .MaxInputLength = 25,
                     .SortMode = DataGridViewColumnSortMode.NotSortable,
                     .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet,
                     .ReadOnly = True})
            ' These hidden columns carry each row's key values alongside the visible data without
            ' displaying them.
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                 {.DataPropertyName = "idcomaker", .HeaderText = "idcomaker", .Name = "idcomaker", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                 {.DataPropertyName = "idloan", .HeaderText = "idloan", .Name = "idloan", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                 {.DataPropertyName = "idaccount_register", .HeaderText = "idaccount_register", .Name = "idaccount_register", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                 {.DataPropertyName = "idclient", .HeaderText = "idclient", .Name = "idclient", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                 {.DataPropertyName = "idgl4", .HeaderText = "idgl4", .Name = "idgl4", .Visible = False})
            ' Built separately so it can carry the N2 format, which displays 1234.5 as 1,234.50
            ' right-aligned; unlike the visible text columns it is not set ReadOnly.
            Dim amountColumn As New DataGridViewTextBoxColumn()
            With amountColumn
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns.Add(amountColumn)

        End With
    End Sub
    ''' <summary>
    ''' Validate commits the active control's edit and EndEdit pushes the current row into the
    ''' DataTable, so HasChanges sees it before the user is asked to save.
    ''' </summary>
    Private Sub Prompt()
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are classified by wildcard match on the message text; a message containing
            ' both "Column" and "Duplicate" is reported as an empty-column error because that test
            ' comes first.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Seeds the two billing variables with "0" when GetVariableValues returns nothing for them,
    ''' and warns only if SetVariableValues reports failure.
    ''' </summary>
    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim variable As String = Nothing
        variable = GetVariableValues("billing_middle_name")
        If variable = Nothing Then
            If SetVariableValues("billing_middle_name", "0") = False Then
                MsgBox("Saving variable save failed.", MsgBoxStyle.OkOnly)
            End If
        End If
        variable = Nothing
        variable = GetVariableValues("billing_last_name")
        If variable = Nothing Then
            If SetVariableValues("billing_last_name", "0") = False Then
                MsgBox("Saving variable save failed.", MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub
    Private Sub frmImportAmortization_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Only Ctrl+Down does anything here, adding a record through AddNewRecord; the other key
    ''' branches are empty.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up

            Case Keys.Down

            Case Keys.Tab

        End Select
        If e.KeyCode = Keys.Divide Then
        End If
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub
    ''' <summary>
    ''' A non-admin user without add right on "TRANSACTION-PURCHASE JOURNAL" gets a read-only grid,
    ''' while admins can always edit.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-PURCHASE JOURNAL")
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridViewCoMaker.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' DoEvents lets the form finish painting before the query runs; any failure building the
    ''' adapter or filling it is reported through ErrorMessage.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapterComaker = CreateAdapterCommands_Client_Comaker()
            FillData_Comaker()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the tables first means Fill creates a fresh table, so Tables(0) always refers to
    ''' the newly loaded data rather than a stale one.
    ''' </summary>
    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewCoMaker.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only admins may delete, and DefaultButton2 makes No the default answer. RemoveCurrent marks
    ''' the row deleted and Update then sends the delete to the database.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = False Then Return
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the save succeeds and also when there are no rows or nothing changed; it
    ''' returns False only when an exception is caught, because the function value is preset to
    ''' False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridViewCoMaker.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    'updating foreign key in db
                    Dim i As Integer = myBindingSource.Find("idproject", DBNull.Value) 'this is to get the currently inserted row only
                    If i >= 0 Then
                        ' The id from GetLastID is written into that row and a second Update saves
                        ' it, so the two Updates must stay in this order.
                        Dim sLast_ID As String = GetLastID()
                        DataGridViewCoMaker.Rows(i).Cells("idproject").Value = sLast_ID
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Function
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Users who are neither admin nor holders of the add right leave silently without any
            ' message.
            If gbAdminStatus = False And AddRight = False Then Return
            If DataGridViewCoMaker.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridViewCoMaker.Focus()
        End Try
    End Sub
    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub
    ''' <summary>
    ''' Saves pending work first and stops if that save fails, so a new row is never added on top of
    ''' unsaved edits. Clearing the filter keeps the new row visible, letting MoveLast land on it.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False And AddRight = False Then Return
            If SaveDataTable() = False Then Return
            myBindingSource.Filter = ""
            Dim drow As DataRow = myDataSet.Tables(0).NewRow
            drow("project_name") = DBNull.Value
            ' Both date columns take the server's date rather than the local clock.
            drow("forward_balance_date") = GetServerDate()
            drow("forward_lock") = False
            drow("date_entered") = GetServerDate()
            drow("closed") = False
            drow("date_closed") = DBNull.Value
            drow("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(drow)
            myBindingSource.MoveLast()
            DataGridViewCoMaker.Focus()
            ' Puts the cursor in the project_name cell of the new row so typing starts there.
            DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("project_name", DataGridViewCoMaker.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Lets through only digits, backspace (8) and period (46); any other key has its character
        ' replaced with Chr(0).
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        If Asc(e.KeyChar) = 46 Then
        End If
    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewCoMaker.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                ' True when the cursor is on the last row, for example 5 rows with position 4; the
                ' branch currently takes no action.
                If myBindingSource.Count = myBindingSource.Position + 1 Then

                End If
        End Select

    End Sub
    Private Sub FillData_Comaker()
        Try
            myDataSetComaker.Tables.Clear()
            ' The adapter's select command must define an @idclient parameter; if it does not, the
            ' lookup throws and the message box below reports it.
            myAdapterComaker.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")
            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            ' Rebinding the grid and navigator here replaces any source that FillData attached
            ' earlier.
            DataGridViewCoMaker.DataSource = myBindingSourceComaker
            BindingNavigator1.BindingSource = myBindingSourceComaker
            With DataGridViewCoMaker
                ' Fixes the on-screen order so the visible columns come first in constructor
                ' order, followed by amount and then the hidden key columns.
                .Columns("doc_num").DisplayIndex = 0
                .Columns("doc_date").DisplayIndex = 1
                .Columns("client_code").DisplayIndex = 2
                .Columns("account_name").DisplayIndex = 3
                .Columns("gl4_name").DisplayIndex = 4
                .Columns("amount").DisplayIndex = 5
                .Columns("idcomaker").DisplayIndex = 6
                .Columns("idloan").DisplayIndex = 7
                .Columns("idaccount_register").DisplayIndex = 8
                .Columns("idclient").DisplayIndex = 9
                .Columns("idgl4").DisplayIndex = 10
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
