' Loads, creates, reopens and saves dividend computation documents, where one header row in the
' "tran" set owns many per-member detail rows in the "dividend" set, linked through IDTran. The
' Load handler sets up the stored-procedure commands and account lists, builds both adapters,
' fills header and details, then binds header fields to the parameter controls. SelectDocument
' takes an unused document number and inserts a default header for it, while SearchDocument
' reopens an existing one; both end in RefreshData. RefreshData reloads the header by iddoc_num,
' relabels twelve month columns, reloads details by IDTran and recomputes totals. The Posted
' checkbox decides whether saving, deleting and processing are allowed.
Imports MySql.Data.MySqlClient
Partial Public Class frmDividendComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when no posted detail rows exist for this account register and gl4 in the
    ''' month and year of dAge_Enddate; any matching row gives False. It uses the shared myCommand,
    ''' myAdapter and myDataFunction, so it must not overlap with other users of those objects.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register As Object, idgl4 As Object, dAge_Enddate As Object) As Boolean
        ' Defaults to False so that an error, which is only shown in a message box, reports the
        ' account as not dormant.
        CheckDormant = False
        Try
            Dim rowsTotal As Integer = 0
            Dim n As Integer = 0

            ' The WHERE conditions on tl and t drop any row without a posted parent tran or a
            ' register link. Month and year are written into the text as literals; for example, an
            ' end date in March gives month(t.doc_date)='3'.
            myCommand.CommandText = "SELECT td.credit, td.debit " + _
                "FROM trandet td " + _
                "LEFT JOIN tran t on t.idtran=td.idtran " + _
                "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " + _
                "WHERE tl.idaccount_register=@idaccount_register " + _
                "AND td.idgl4=@idgl4 " + _
                "AND t.posted='1' " + _
                "AND month(t.doc_date) ='" & Month(dAge_Enddate) & "' " + _
                "AND year(t.doc_date) ='" & Year(dAge_Enddate) & "' " + _
                "ORDER BY t.doc_date, t.last_update "
            ' myCommand is shared, so parameters from an earlier query must be removed before
            ' these two are added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Without this Clear, Fill would add rows to those from a previous call, and the row
            ' count below would be wrong.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                ' Only the number of rows matters here; the credit and debit values are never
                ' read.
                If .Rows.Count > 0 Then

                Else
                    CheckDormant = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

#Region "FUNCTIONS AND PROCEDURES"
#Region "RESET VALUES"
    ''' <summary>
    ''' Returns the form to a blank document state. SearchDocument calls it before loading, so
    ''' IDTran is Nothing until FillData_Tran finds a header row.
    ''' </summary>
    Private Sub ResetValues()
        With Me
            .TextBoxDocNum.Text = ""
            .IDTran = Nothing
            .iddoc_num = Nothing
            .TextBoxTotalItems.Text = "0"
            .TextBoxTotalDividend.Text = "0"
            .TextBoxTotalAverage.Text = "0"
            .TextBoxDividendFactor.Text = "0"
            ' Twelve matches the twelve month columns mon1 to mon12 that RefreshData labels.
            .NumericUpDownNumberMonths.Value = 12
            .TextBoxAllocatedIncome.Text = "1"
            .lblProgress1.Text = "Progress"

            'CLEAR DIVIDEND
            If myDataSetDividend.Tables.Count > 0 Then
                ' Clearing rows rather than tables keeps the grid's bound schema; the guard covers
                ' the first call from Load, before any detail table exists.
                myDataSetDividend.Tables(0).Rows.Clear()
            End If
        End With
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The order matters: commands get their connection first, ResetValues runs before the fills,
    ''' the adapters exist before FillData_Tran and FillData_Dividend use them, and bindings are
    ''' added only after FillData_Tran has given myBindingSourceTran its table.
    ''' </summary>
    Private Sub frmDividendComputation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With Me
                .DocType_ID = GetDocTypeID("DIVIDEND")
                myCommandAccountBalance.Connection = myConn
                myCommandAccountBalance.CommandText = "proc_account_balance"
                myCommandAccountBalance.CommandType = CommandType.StoredProcedure
                ' The stored-procedure parameters are created once here, so later runs only assign
                ' values before executing.
                myCommandAccountBalance.Parameters.AddWithValue("@idaccount_register", "") 'IN
                myCommandAccountBalance.Parameters("@idaccount_register").Direction = ParameterDirection.Input
                myCommandAccountBalance.Parameters.AddWithValue("@idgl4", "") 'IN
                myCommandAccountBalance.Parameters("@idgl4").Direction = ParameterDirection.Input
                myCommandAccountBalance.Parameters.AddWithValue("@dEnddate", "") 'IN
                myCommandAccountBalance.Parameters("@dEnddate").Direction = ParameterDirection.Input
                ' The Output direction makes the procedure's balance readable from this parameter
                ' after execution.
                myCommandAccountBalance.Parameters.Add("@account_balance", MySqlDbType.Double) 'OUT
                myCommandAccountBalance.Parameters("@account_balance").Direction = ParameterDirection.Output

                myCommandClientClosed.Connection = myConn
                myCommandClientClosed.CommandText = "proc_check_client_closed"
                myCommandClientClosed.CommandType = CommandType.StoredProcedure
                myCommandClientClosed.Parameters.AddWithValue("@idclient", "") 'IN
                myCommandClientClosed.Parameters("@idclient").Direction = ParameterDirection.Input
                ' The closed flag comes back as a bit through this output parameter.
                myCommandClientClosed.Parameters.Add("@client_closed", MySqlDbType.Bit) 'OUT
                myCommandClientClosed.Parameters("@client_closed").Direction = ParameterDirection.Output

                ' The shared myCommand gets its connection here; CheckDormant relies on it and
                ' never sets one itself.
                myCommand.Connection = myConn

                ' The month picker shows only month and year because it chooses the first month of
                ' the computation rather than a day.
                .dtMonthEndDate.CustomFormat = "MMMM yyyy"
                .dtPostingDate.CustomFormat = "MMM dd, yyyy"
                .ResetValues()
                .FillData_Accounts()
                .FillData_Accounts2()
                'SHARE CODE
                If .cboAccountRegister.Items.Count > 0 AndAlso My.Settings.Dividend_ShareCode < .cboAccountRegister.Items.Count Then
                    ' The stored index is applied only when it is lower than the item count.
                    ' Otherwise the first account chosen by FillData_Accounts stays selected.
                    .cboAccountRegister.SelectedIndex = My.Settings.Dividend_ShareCode
                End If


                ' Both adapters get a 600-second (ten-minute) select timeout for large document
                ' loads.
                .myAdapterTran = CreateAdapterCommands_Tran_Dividend()
                .myAdapterTran.SelectCommand.CommandTimeout = 600
                .myAdapterDividend = CreateAdapterCommands_Tran_Dividend_Details()
                .myAdapterDividend.SelectCommand.CommandTimeout = 600

                .FillData_Tran(.iddoc_num)
                .FillData_Dividend()

                'TRAN
                .TextBoxDocNum.DataBindings.Add("Text", .myBindingSourceTran, "doc_num")
                ' Header fields are bound to the current header row, so values in a loaded
                ' document replace whatever ResetValues put in these controls.
                .TextBoxDividendFactor.DataBindings.Add("Text", .myBindingSourceTran, "dividend_factor")
                .dtMonthEndDate.DataBindings.Add("Text", .myBindingSourceTran, "firstmonth")
                .TextBoxAllocatedIncome.DataBindings.Add("Text", .myBindingSourceTran, "allocated_income")
                .NumericUpDownNumberMonths.DataBindings.Add("Text", .myBindingSourceTran, "number_months")
                .CheckBoxExcludeclosed.DataBindings.Add("Checked", .myBindingSourceTran, "exclude_closed")
                .CheckBoxExcludeDelinquent.DataBindings.Add("Checked", .myBindingSourceTran, "exclude_dlq")
                .CheckBoxPosted.DataBindings.Add("Checked", .myBindingSourceTran, "posted")
                .dtPostingDate.DataBindings.Add("Text", .myBindingSourceTran, "doc_date")
                ' Binding SelectedValue to idgl4 makes the loaded header's account override the
                ' index restored from My.Settings above.
                .cboAccountRegister.DataBindings.Add("SelectedValue", .myBindingSourceTran, "idgl4")


                ' Runs after the bindings so the button state follows the Posted value of the
                ' loaded header.
                .Posted_ButtonStatus()
                .Disable_Parameters()
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' An open report window is found by its title and brought forward instead of opening a second
    ''' copy. Otherwise a new report gets the grid, the month names, the posting date and the
    ''' item-count text.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        For Each frm As Form In MDIParent1.MdiChildren
            If frm.Text = "Dividend Report" Then
                frm.BringToFront()
                Exit Sub
            End If
        Next

        Dim frm2 As New frmReportDividend
        frm2.dgv_distribute_pass = Me.dgvData
        frm2.a_month_pass = Me.ArrayMonthName
        frm2.posting_date_pass = Me.dtPostingDate.Value
        frm2.total_members_included_pass = Me.TextBoxTotalItems.Text
        frm2.MdiParent = MDIParent1
        frm2.Show()
        frm2.Focus()
    End Sub

    Private Sub btnSelectDocument_Click(sender As Object, e As EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    ''' <summary>
    ''' Lets the user pick an unused document number, then inserts a new header row with default
    ''' parameters for it. The new header's ID is stored in IDTran, and the view is refreshed so the
    ''' detail grid belongs to the new document.
    ''' </summary>
    Private Sub SelectDocument()
        Try
            Dim doc_num_return As String = Nothing

            'CHECK IF THERE ARE OTHER UNUSED DOC NUMBER
            With Me
                fSelectDocumentUnused.iddoc_type_pass = .DocType_ID
                fSelectDocumentUnused.iddoc_num_search_pass = "0"
                If fSelectDocumentUnused.ShowDialog = DialogResult.OK Then
                    'CLEAR DIVIDEND
                    If .myDataSetDividend.Tables(0).Rows.Count > 0 Then
                        .myDataSetDividend.Tables(0).Rows.Clear()
                    End If

                    .iddoc_num = fSelectDocumentUnused.iddoc_num_return
                    doc_num_return = fSelectDocumentUnused.doc_num_return
                    .TextBoxDocNum.Text = doc_num_return

                    ' Reloads the tran table for the chosen number, so NewRow below gets the
                    ' table's columns and the binding source points at the same table.
                    .FillData_Tran(.iddoc_num)

                    Dim NewRow As DataRow = .myDataSetTran.Tables(0).NewRow()
                    NewRow("idproject") = ProjectID
                    NewRow("iddoc_num") = .iddoc_num
                    NewRow("idusers") = gsUserID
                    NewRow("iddoc_type") = .DocType_ID
                    ' The validated posting date is written back to the picker before it is
                    ' stored, so the control and the row agree.
                    .dtPostingDate.Value = DateValidation(.dtPostingDate.Value)
                    NewRow("doc_date") = .dtPostingDate.Value
                    NewRow("cancelled") = False
                    NewRow("posted") = False
                    NewRow("date_created") = GetServerDate()
                    NewRow("update_tag") = False
                    NewRow("firstmonth") = .dtMonthEndDate.Value
                    NewRow("number_months") = .NumericUpDownNumberMonths.Value
                    ' CheckState is stored as its enum value: 0 when unchecked and 1 when checked.
                    NewRow("exclude_closed") = .CheckBoxExcludeclosed.CheckState
                    NewRow("exclude_dlq") = .CheckBoxExcludeDelinquent.CheckState
                    NewRow("allocated_income") = 1
                    NewRow("dividend_factor") = 0.0
                    NewRow("idgl4") = 0
                    .myDataSetTran.Tables(0).Rows.Add(NewRow)
                    ' EndEdit commits any pending edit in the binding source before the adapter
                    ' sends the insert.
                    .myBindingSourceTran.EndEdit()
                    .myAdapterTran.Update(.myDataSetTran.Tables(0))
                    ' Read straight after the insert so that IDTran refers to the header just
                    ' added.
                    .IDTran = GetLastID()
                    DocumentUsed(.iddoc_num)
                    ' RefreshData reloads by iddoc_num and now finds the inserted row, which sets
                    ' IDTran again and loads its detail rows.
                    .RefreshData()
                    .Enable_Parameters()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dropping every table first makes Fill build a fresh "tran" table, so Tables(0) is always
    ''' that table. IDTran is set only when a row comes back; otherwise it keeps its earlier value.
    ''' </summary>
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            With Me
                .myDataSetTran.Tables.Clear()
                .myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
                .myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(.DocType_ID)
                .myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
                .myAdapterTran.Fill(.myDataSetTran, "tran")
                .myBindingSourceTran.DataSource = .myDataSetTran.Tables(0)

                'SET VARIABLES
                If .myDataSetTran.Tables(0).Rows.Count > 0 Then
                    .IDTran = .myDataSetTran.Tables(0).Rows(0).Item("iddividend")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset in Finally so a failed load does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the detail rows for the current IDTran and binds the grid and navigator again to the
    ''' newly created table, because Tables.Clear discards the table they were bound to.
    ''' </summary>
    Private Sub FillData_Dividend()
        Try
            With Me
                .myDataSetDividend.Tables.Clear()
                .myAdapterDividend.SelectCommand.Parameters("@iddividend").Value = .IDTran
                .myAdapterDividend.Fill(.myDataSetDividend, "dividend")
                .myBindingSourceDividend.DataSource = .myDataSetDividend.Tables(0)
                .dgvData.DataSource = .myBindingSourceDividend
                .BindingNavigator1.BindingSource = .myBindingSourceDividend
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostDividend_Click(sender As Object, e As EventArgs) Handles btnPostInterest.Click
        PostDividend()
    End Sub

    ''' <summary>
    ''' Compares year first, then month, and ignores the day. If the month to compute is in March, a
    ''' posting date in February of the same year is refused, while January of the next year is
    ''' accepted.
    ''' </summary>
    Private Sub dtPostingDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtPostingDate.Validating
        With Me
            If Year(.dtPostingDate.Value) < Year(.dtMonthEndDate.Value) Then
                e.Cancel = True
                MsgBox("Year must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
            ElseIf (Year(.dtPostingDate.Value) = Year(.dtMonthEndDate.Value) AndAlso Month(.dtPostingDate.Value) < Month(.dtMonthEndDate.Value)) Then
                e.Cancel = True
                MsgBox("Date must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Locks both parameter group boxes, and every control inside them, as one unit.
    ''' </summary>
    Private Sub DisableButtons()
        With Me
            .GroupBoxComputationParameters.Enabled = False
            .GroupBoxPostingParameters.Enabled = False
        End With
    End Sub

    Private Sub EnableButtons()
        With Me
            .GroupBoxComputationParameters.Enabled = True
            .GroupBoxPostingParameters.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Local command, dataset and adapter hide the form-level ones of the same name, so this query
    ''' leaves the shared myCommand untouched. It lists the project's subsidiary account rows, using
    ''' short_name when it has text and gl4_name otherwise.
    ''' </summary>
    Private Sub FillData_Accounts()
        Dim myCommand As New MySqlCommand
        Dim myDataset As New DataSet
        Dim myAdapter As New MySqlDataAdapter
        Try
            myCommand.Connection = myConn
            myDataset.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                                   "WHERE idproject=@idproject " & _
                                   "AND subsidiary='1' " & _
                                   "AND account='1' " & _
                                   "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myDataset.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataset, "account")
            With myDataset.Tables(0)
                If .Rows.Count > 0 Then
                    With cboAccountRegister
                        .DataSource = myDataset.Tables(0)
                        .DisplayMember = "gl_name"
                        .ValueMember = "idgl4"
                        ' The first account, ordered by gl4_name, is selected by default; Load may
                        ' then replace it with the saved index.
                        .SelectedIndex = 0
                    End With
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myDataset.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same account query as FillData_Accounts, but fills the second account combo
    ''' instead.
    ''' </summary>
    Private Sub FillData_Accounts2()
        Dim myCommand As New MySqlCommand
        Dim myDataset As New DataSet
        Dim myAdapter As New MySqlDataAdapter
        Try
            myCommand.Connection = myConn
            myDataset.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                                   "WHERE idproject=@idproject " & _
                                   "AND subsidiary='1' " & _
                                   "AND account='1' " & _
                                   "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myDataset.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataset, "account")
            With myDataset.Tables(0)
                If .Rows.Count > 0 Then
                    With cboAccountRegister2
                        .DataSource = myDataset.Tables(0)
                        .DisplayMember = "gl_name"
                        .ValueMember = "idgl4"
                        .SelectedIndex = 0
                    End With
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myDataset.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the summary boxes from the detail table. Sum returns DBNull when there are no
    ''' rows, so each sum keeps its zero default in that case. Items counts rows with excluded=0,
    ''' and closed counts rows with closed=1.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim dTotalDividend As Double = 0
            Dim dTotalAverage As Double = 0
            Dim dTotalItems As Double = 0
            Dim dTotalClosed As Double = 0
            Dim dMax As Double = 0

            With myDataSetDividend
                If .Tables.Count > 0 Then
                    If Not IsDBNull(.Tables(0).Compute("sum(dividend)", "")) Then
                        dTotalDividend = .Tables(0).Compute("sum(dividend)", "")
                    End If
                    If Not IsDBNull(.Tables(0).Compute("sum(average)", "")) Then
                        dTotalAverage = .Tables(0).Compute("sum(average)", "")
                    End If
                    If Not IsDBNull(.Tables(0).Compute("count(closed)", "closed=1")) Then
                        dTotalClosed = .Tables(0).Compute("count(closed)", "closed=1")
                    End If
                    dTotalItems = .Tables(0).Compute("count(excluded)", "excluded=0")
                End If
            End With

            Me.TextBoxTotalDividend.Text = FormatNumber(dTotalDividend, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxTotalAverage.Text = FormatNumber(dTotalAverage, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxTotalItems.Text = FormatNumber(dTotalItems, 0, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxClosedItems.Text = FormatNumber(dTotalClosed, 0, TriState.True, TriState.True, TriState.UseDefault)
            ' Reformats allocated income with two decimals and grouping, so 1500 becomes
            ' "1,500.00"; text that is not a number makes CDbl throw, which goes to the message
            ' box.
            Me.TextBoxAllocatedIncome.Text = FormatNumber(CDbl(Me.TextBoxAllocatedIncome.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ''' <summary>
    ''' Reopens an existing document of this type. ResetValues clears IDTran and the old details
    ''' first, so RefreshData only shows data for the chosen number.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            With Me
                fSelectDocumentUsed.iddoc_type_pass = .DocType_ID
                If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                    .ResetValues()
                    .iddoc_num = fSelectDocumentUsed.iddoc_num_return
                    .RefreshData()
                End If
            End With
        Catch ex As Exception
            ' Like with "*Column*" matches any message containing that word, and those messages
            ' get the empty-column text.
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
    ''' DoEvents lets the label and cursor repaint before the potentially slow queries block the UI
    ''' thread.
    ''' </summary>
    Private Sub RefreshData()
        Try
            Me.lblProgress1.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            FillData_Tran(iddoc_num)

            With dgvData
                ' IDTran set to Nothing compares equal to 0, so month labels and details are
                ' loaded only when a header row was found.
                If Me.IDTran <> 0 Then
                    Dim idx As Integer

                    ' Arrays are filled from index 1 to 12, leaving slot 0 unused. If the month
                    ' picker shows November, the names run NOV, DEC, JAN and onward for twelve
                    ' months.
                    Dim ArrayMonthEnd(12) As String
                    ArrayMonthEnd(1) = Format(LastDayOfMonth(Me.dtMonthEndDate.Value), "yyyy-MM-dd")
                    Me.ArrayMonthName(1) = Me.dtMonthEndDate.Value.ToString("MMM").ToUpper
                    For idx = 2 To 12
                        ArrayMonthEnd(idx) = Format(LastDayOfMonth(Me.dtMonthEndDate.Value.AddMonths(idx - 1)), "yyyy-MM-dd")
                        Me.ArrayMonthName(idx) = Me.dtMonthEndDate.Value.AddMonths(idx - 1).ToString("MMM").ToUpper
                    Next

                    .Columns("mon1").HeaderText = Me.ArrayMonthName(1)
                    .Columns("mon2").HeaderText = Me.ArrayMonthName(2)
                    .Columns("mon3").HeaderText = Me.ArrayMonthName(3)
                    .Columns("mon4").HeaderText = Me.ArrayMonthName(4)
                    .Columns("mon5").HeaderText = Me.ArrayMonthName(5)
                    .Columns("mon6").HeaderText = Me.ArrayMonthName(6)
                    .Columns("mon7").HeaderText = Me.ArrayMonthName(7)
                    .Columns("mon8").HeaderText = Me.ArrayMonthName(8)
                    .Columns("mon9").HeaderText = Me.ArrayMonthName(9)
                    .Columns("mon10").HeaderText = Me.ArrayMonthName(10)
                    .Columns("mon11").HeaderText = Me.ArrayMonthName(11)
                    .Columns("mon12").HeaderText = Me.ArrayMonthName(12)

                    FillData_Dividend()
                End If
            End With

            ' Totals and button states are refreshed even when no header was found, so the form
            ' reflects the empty detail table.
            RefreshTotals()
            Me.Posted_ButtonStatus()
            Me.Disable_Parameters()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.lblProgress1.Text = "Progress"
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' EndEdit pushes control edits into the header row; HasChanges skips the update and the
    ''' success message when nothing changed.
    ''' </summary>
    Private Sub SaveDocument()
        Try
            With Me
                .myBindingSourceTran.EndEdit()
                If .myDataSetTran.HasChanges Then
                    .myAdapterTran.Update(.myDataSetTran.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        With Me
            ' Posted documents cannot be saved, even if the button is somehow still enabled.
            If .CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' IDTran compared with Nothing means nonzero here, so saving needs a loaded or created
            ' header.
            If .IDTran <> Nothing Then
                .SaveDocument()
            End If
        End With
    End Sub


    ''' <summary>
    ''' Deletes every detail row of one dividend header on the form's connection. Any error is
    ''' thrown again so the caller decides how to handle it.
    ''' </summary>
    Private Sub Delete_Dividend_Details(ByVal iddividend As String)
        Dim myCommand1 As New MySqlCommand
        Try
            myCommand1.Connection = myConn
            myCommand1.CommandText = "DELETE FROM div_det WHERE iddividend=@iddividend"
            myCommand1.Parameters.AddWithValue("@iddividend", iddividend)
            myCommand1.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the text to digits and at most one decimal point. A point is refused as the first
    ''' character or when one already exists, so "12" then "." gives "12." and a second "." is
    ''' ignored; control keys such as Backspace still work.
    ''' </summary>
    Private Sub TextBoxAllocatedIncome_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxAllocatedIncome.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ".") Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Save, Delete and Process are enabled only while the document is not posted, which keeps a
    ''' posted computation from being edited or recomputed.
    ''' </summary>
    Private Sub Posted_ButtonStatus()
        With Me
            If .CheckBoxPosted.Checked = True Then
                .ButtonDelete.Enabled = False
                .ButtonSave.Enabled = False
                .btnProcess.Enabled = False
            Else
                .ButtonDelete.Enabled = True
                .ButtonSave.Enabled = True
                .btnProcess.Enabled = True
            End If
        End With
    End Sub

End Class
