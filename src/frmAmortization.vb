' Shows the amortization schedule of one loan in a grid whose columns are built by hand. The
' caller passes the loan key through Loan_ID_pass. The constructor lays out the columns, Load
' checks the user's add right and seeds two stored settings, and Shown builds the amortization
' adapter and fills the grid by that key. A second adapter, dataset and binding source serve the
' save, add, delete and close-prompt routines. Those routines write through myAdapter and read the
' first table of myDataSet.
Imports MySql.Data.MySqlClient
Public Class frmAmortization
    ''' <summary>
    ''' Edit set: Prompt, CheckforChanges, SaveDataTable, AddNewRecord, FillData and the delete
    ''' handler all work through these three objects and expect their data in myDataSet.Tables(0).
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    'Amortization DataGridView
    Dim myAdapterAmortization As New MySqlDataAdapter
    ''' <summary>
    ''' FillData_Amortization clears and refills this dataset on each call and binds it to the grid
    ''' through myBindingSourceAmortization.
    ''' </summary>
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource
    Dim Loan_ID As String
    ''' <summary>
    ''' Set in BasicForm_Load; for non-admin users it gates saving and adding, and when False the
    ''' grid is made read-only.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim idloan As String
    Dim printing_font_size As String

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Takes an Object and converts it to the String field on assignment, so a numeric key is
    ''' stored as its text form.
    ''' </summary>
    WriteOnly Property Loan_ID_pass() As Object
        Set(ByVal value As Object)
            Loan_ID = value
        End Set
    End Property
    ReadOnly Property Idloan_return()
        Get
            Idloan_return = idloan
        End Get
    End Property
    WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            printing_font_size = value
        End Set
    End Property

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridViewAmortization)
        ' Each DataPropertyName matches a field of the query result, so binding fills these
        ' columns by field name.
        With Me.DataGridViewAmortization
            Dim idamort As New DataGridViewTextBoxColumn
            Dim pay_no As New DataGridViewTextBoxColumn
            Dim date_payment As New DataGridViewTextBoxColumn
            Dim amount As New DataGridViewTextBoxColumn
            Dim service As New DataGridViewTextBoxColumn
            Dim interest As New DataGridViewTextBoxColumn
            Dim principal As New DataGridViewTextBoxColumn
            Dim balance As New DataGridViewTextBoxColumn
            Dim service_balance As New DataGridViewTextBoxColumn
            Dim total_amort As New DataGridViewTextBoxColumn
            Dim loan_balance As New DataGridViewTextBoxColumn

            ' Hidden so the row key stays bound to the grid without being displayed.
            With idamort
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Visible = False
                'Identifier
            End With
            ' The format shows month, day and four-digit year joined by dashes, right-aligned like
            ' the numbers.
            With date_payment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Named pay_order rather than pay_no, because FillData_Amortization looks the column
            ' up by that name; n0 shows whole numbers with group separators.
            With pay_no
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' N2 gives two decimals with group separators, so 12345.6 displays as 12,345.60 under
            ' a culture with comma grouping. NotSortable keeps the rows in the order the query
            ' returned them.
            With amount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With service
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With interest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With principal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' This and the next two money columns stay bound but hidden, so their values remain in
            ' each row without taking grid space.
            With service_balance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            With total_amort
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            With loan_balance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With


            ' Add order sets the initial layout only; FillData_Amortization later fixes the
            ' visible order with DisplayIndex after binding.
            .Columns.Add(idamort)
            .Columns.Add(pay_no)
            .Columns.Add(date_payment)
            .Columns.Add(principal)
            .Columns.Add(interest)
            .Columns.Add(service)
            .Columns.Add(amount)
            .Columns.Add(balance)
            .Columns.Add(service_balance)
            .Columns.Add(total_amort)
            .Columns.Add(loan_balance)

        End With

    End Sub
    ''' <summary>
    ''' Commits any pending edit, then offers to save when the edit dataset holds changes, mapping
    ''' common database errors to short messages.
    ''' </summary>
    Private Sub Prompt()
        Try
            Me.Validate()
            Me.myBindingSource.EndEdit()

            ' EndEdit before HasChanges pushes a pending cell edit into its DataRow; without it,
            ' the last typed value would not count as a change.
            If Me.myDataSet.HasChanges = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            ' Like with * wildcards matches any message containing the word. Column is tested
            ' first, so a message containing both words gets the empty-column notice.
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
    ''' Seeds each of the two stored settings with 0 when GetVariableValues returns nothing for it;
    ''' a failed write only shows a message and loading continues.
    ''' </summary>
    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim checkreturn As String = Nothing
        checkreturn = GetVariableValues("billing_middle_name")
        If checkreturn = Nothing Then
            If SetVariableValues("billing_middle_name", "0") = False Then
                MsgBox("Saving variable save failed.")
            End If
        End If
        checkreturn = Nothing
        checkreturn = GetVariableValues("billing_last_name")
        If checkreturn = Nothing Then
            If SetVariableValues("billing_last_name", "0") = False Then
                MsgBox("Saving variable save failed.")
            End If
        End If
    End Sub
    Private Sub frmImportAmortization_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    ''' <summary>
    ''' Runs the save prompt on every close, including through btnClose; the close goes ahead even
    ''' when saving fails.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call CheckforChanges()

    End Sub
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down, Keys.Tab
        End Select

        If e.KeyCode = Keys.Divide Then
        End If
        ' Modifiers must equal Control exactly, so Ctrl+Shift+Down does not add a record.
        If e.KeyCode = Keys.Down And e.Modifiers = Keys.Control Then
            AddNewRecord()

        End If
        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then
            End If
        End If
        If e.KeyCode = Keys.N Then
            If e.Modifiers = Keys.Control Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Admins keep an editable grid; other users without the named add right get a read-only grid.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-PURCHASE JOURNAL")
        If gbAdminStatus = False Then
            If AddRight = False Then
                Me.DataGridViewAmortization.ReadOnly = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the adapter and fills the schedule once the form is visible, reporting any failure in
    ''' a message box.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the query runs.
            Application.DoEvents()
            ' The adapter is replaced before filling, because FillData_Amortization sets the
            ' @idloan parameter on its SelectCommand.
            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the tables first keeps Tables(0) as the freshly filled table instead of adding a
    ''' second one.
    ''' </summary>
    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            Me.myAdapter.Fill(myDataSet, "table")
            Me.myBindingSource.DataSource = Me.myDataSet.Tables(0)
            Me.DataGridViewAmortization.DataSource = Me.myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only admins can delete; for others the handler returns without any prompt.
            If gbAdminStatus = False Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the row as deleted in the DataTable, and Update then sends
                ' that delete to the database.
                Me.myBindingSource.RemoveCurrent()
                Me.myBindingSource.EndEdit()

                Me.myAdapter.Update(myDataSet.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Same flow as Prompt but with OK-only message boxes; this is the routine the FormClosing
    ''' handler calls.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()
            Me.myBindingSource.EndEdit()

            If Me.myDataSet.HasChanges() = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(myDataSet.Tables(0))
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
    ''' Returns True when there is nothing to save or saving succeeded. It returns False only when
    ''' an exception was caught, which lets AddNewRecord stop before adding a row.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' An empty grid skips validation and saving but still returns True.
            If DataGridViewAmortization.Rows.Count > 0 Then
                Me.Validate()
                Me.myBindingSource.EndEdit()

                If Me.myDataSet.HasChanges() Then
                    Me.myAdapter.Update(myDataSet.Tables(0))
                    ' After the first Update, a row whose idproject is still DBNull receives the
                    ' key from GetLastID and is written again. Find returns -1 when no such row
                    ' exists, which skips this step.
                    Dim irow As Integer = myBindingSource.Find("idproject", System.DBNull.Value)
                    If irow >= 0 Then
                        Dim strLastID As String = GetLastID()
                        DataGridViewAmortization.Rows(irow).Cells("idproject").Value = strLastID
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If

                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Admins skip the check; other users need AddRight, or the click does nothing.
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If DataGridViewAmortization.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            ' In Finally so focus returns to the grid whether or not saving succeeded.
            DataGridViewAmortization.Focus()
        End Try
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub
    ''' <summary>
    ''' Saves pending edits first, then appends a row with default values and puts the cursor in its
    ''' project_name cell.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If

            If SaveDataTable() = False Then Exit Sub

            ' Clearing the filter keeps the new row visible, so MoveLast lands on it.
            myBindingSource.Filter = ""


            Dim myRow As DataRow
            myRow = myDataSet.Tables(0).NewRow
            'New Row Values
            myRow.Item("project_name") = DBNull.Value
            ' Dates come from GetServerDate rather than the local clock.
            myRow.Item("forward_balance_date") = GetServerDate()
            myRow.Item("forward_lock") = False
            myRow.Item("date_entered") = GetServerDate()
            myRow.Item("closed") = False
            myRow.Item("date_closed") = DBNull.Value
            myRow.Item("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(myRow)



            ' MoveLast makes the appended row current, so CurrentRow.Index below points at it.
            Me.myBindingSource.MoveLast()

            DataGridViewAmortization.Focus()
            DataGridViewAmortization.CurrentCell = DataGridViewAmortization.Item("project_name", DataGridViewAmortization.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only digits, backspace (code 8) and period (code 46) keep their character; the KeyChar of
    ''' any other key is overwritten.
    ''' </summary>
    Private Sub TextBoxNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8) And (Asc(e.KeyChar) <> 46) Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
        End If
    End Sub

    ''' <summary>
    ''' Count equals Position + 1 only when the current row is the last; with 5 rows, position 4
    ''' gives 5 = 5.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewAmortization.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = (myBindingSource.Position + 1) Then
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Loads this loan's schedule into the grid; any error is shown in a message box and leaves the
    ''' grid as it was before the fill.
    ''' </summary>
    Private Sub FillData_Amortization()
        Try
            'fill AmortizationDataGridView
            myDataSetAmortization.Tables.Clear()

            ' The parameter is set before every fill so the query returns only rows for this loan.
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID

            ' Fill names the table amort; after the Clear above, it is Tables(0).
            Me.myAdapterAmortization.Fill(myDataSetAmortization, "amort")

            myBindingSourceAmortization.DataSource = Me.myDataSetAmortization.Tables(0)
            Me.DataGridViewAmortization.DataSource = Me.myBindingSourceAmortization
            With Me.DataGridViewAmortization
                ' DisplayIndex is set after binding so the visible order is pay number, date,
                ' principal, interest, service fee, amortization and balance, regardless of the
                ' order the columns were added.
                .Columns("pay_order").DisplayIndex = 0
                .Columns("date_payment").DisplayIndex = 1
                .Columns("principal").DisplayIndex = 2
                .Columns("interest").DisplayIndex = 3
                .Columns("service").DisplayIndex = 4
                .Columns("amount").DisplayIndex = 5
                .Columns("balance").DisplayIndex = 6
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
