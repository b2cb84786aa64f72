' Builds and manages a patronage refund document on a MySQL-backed form, and checks account
' balances for its computation. The form shares myCommand, myAdapter and myDataFunction across
' queries, so each query clears the parameters and the result table before filling them again. On
' load, the form sets up two stored-procedure commands and the data adapters, then binds its
' controls through myBindingSourceTran. Selecting an unused document number inserts a new header
' row. Searching for a used number loads an existing one. FillData_Tran sets IDTran, which
' FillData_Dividend then uses as the key for loading the detail rows.
Imports MySql.Data.MySqlClient  'Add MySqlClient Namespace
Imports System.ComponentModel
Partial Public Class frmPatRefComputation
    Inherits System.Windows.Forms.Form

    'Tran

    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Double
        ' Returns the lowest non-negative running balance reached during the month of
        ' dAge_Enddate, starting from the balance at the close of the previous month. A starting
        ' balance of zero or below yields 0.
        GetLowestBalance = 0
        Try
            Dim dEndMonthCurrent As Double
            dEndMonthCurrent = 0

            Dim dbalance As Double
            dbalance = 0

            Dim dMonth As Date
            ' Subtracting the day-of-month from the date gives the last day of the previous month.
            ' For example, the 20th minus 20 days lands on the final day of the month before.
            dMonth = DateAdd("d", -1 * DatePart("d", dAge_Enddate), dAge_Enddate)

            Dim sdate As String
            sdate = ""

            sdate = Format(dMonth, "yyyy-MM-dd")

            'Get Beginning Balance
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " & _
            "FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= @sdate "
            ' The query sums credit minus debit over all posted lines up to that prior month-end,
            ' giving the opening balance for this account register and GL account.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@sdate", sdate)
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                Dim sAmount As String
                If .Rows.Count > 0 Then
                    ' A NULL sum, when no rows match, becomes an empty string here, so the opening
                    ' balance stays 0.
                    sAmount = .Rows(0)("balance").ToString & ""

                    If sAmount <> "" Then
                        ' The string is implicitly converted to Double when it is added to the
                        ' function's result.
                        GetLowestBalance = GetLowestBalance + sAmount
                    End If
                End If
            End With
            ' A zero or negative opening balance ends the computation early and returns 0 without
            ' reading the month's transactions.
            If GetLowestBalance <= 0 Then
                GetLowestBalance = 0
                Exit Try

            Else
                dbalance = GetLowestBalance

            End If

            ' The running balance starts from the opening balance. The month query below covers
            ' the whole calendar month of dAge_Enddate, not just the days up to that date.
            dEndMonthCurrent = GetLowestBalance

            'Gell all the transactions for the year-month
            myCommand.CommandText = "SELECT td.credit, td.debit " & _
            "FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND month(t.doc_date) =@month " & _
            "AND year(t.doc_date) =@year " & _
            "ORDER BY t.doc_date, t.last_update "
            ' The parameters are cleared again because myCommand is shared with the
            ' opening-balance query above.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                Dim dDebit, dCredit As Double
                If .Rows.Count > 0 Then
                    dDebit = 0
                    dCredit = 0
                    Dim bStart As Boolean
                    bStart = True

                    ' Rows come ordered by doc_date and then last_update, so the running balance
                    ' follows posting order. Example: opening 500, a debit of 200 gives 300 and
                    ' the minimum becomes 300; a later credit of 100 gives 400 and the minimum
                    ' stays 300.
                    For ctr = 0 To .Rows.Count - 1
                        dDebit = .Rows(ctr)("debit").ToString
                        dCredit = .Rows(ctr)("credit").ToString

                        dEndMonthCurrent = dEndMonthCurrent + (dCredit - dDebit)

                        ' Both branches apply the same rule. A negative running balance is skipped
                        ' and never becomes the minimum, while a non-negative one replaces
                        ' dbalance when it is lower.
                        If bStart = True Then
                            If dEndMonthCurrent < 0 Then
                                'Negative, next row
                                Continue For
                            Else
                                'Positive
                                If dbalance > dEndMonthCurrent Then
                                    dbalance = dEndMonthCurrent
                                End If
                            End If
                            bStart = False
                        Else
                            If dEndMonthCurrent < 0 Then
                                'Negative, next row
                                Continue For
                            Else
                                'Positive
                                If dbalance > dEndMonthCurrent Then
                                    dbalance = dEndMonthCurrent
                                End If
                            End If
                        End If
                    Next
                    ' This assignment happens only when the month has rows. With no transactions,
                    ' the result remains the opening balance.
                    GetLowestBalance = dbalance


                End If
            End With


        Catch ex As Exception
            ' After an error, the function still returns whatever value it had reached before the
            ' exception.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function
    ''' <summary>
    ''' Returns True when the account register and GL account have no posted transaction lines in
    ''' the calendar month of dAge_Enddate. If the query throws, it returns False after showing the
    ''' message.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        CheckDormant = False
        Try

            Dim i As Integer
            Dim nodormant As Integer

            i = 0
            nodormant = 0
            'Check DOrmant, get all the transactions for the year-month
            myCommand.CommandText = "SELECT td.credit, td.debit " & _
            "FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND month(t.doc_date) =@month " & _
            "AND year(t.doc_date) =@year " & _
            "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count <= 0 Then
                    'Dormant , no transaction, next row

                    CheckDormant = True
                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function
    ''' <summary>
    ''' Returns the form to a blank state: no document number, IDTran and iddoc_num set to 0, zero
    ''' totals, 12 months, and an allocated income of 1000000.
    ''' </summary>
    Private Sub ResetValues()
        With Me

            .TextBoxDocNum.Text = ""

            IDTran = 0
            iddoc_num = 0
            .TextBoxTotalItems.Text = "0"
            .TextBoxTotalDividend.Text = "0"
            .TextBoxTotalAverage.Text = "0"
            .TextBoxDividendFactor.Text = "0"
            .NumericUpDownNumberMonths.Value = 12
            .TextBoxAllocatedIncome.Text = "1000000"

            .lblProgress1.Text = "Progress"

        ' The table count is checked because the dividend dataset has no table until
        ' FillData_Dividend has run.
        If myDataSetDividend.Tables.Count > 0 Then
            myDataSetDividend.Tables(0).Rows.Clear()
        End If
        End With
    End Sub

    Private Sub frmDividendComputation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With Me

            ' The document type id for "PATRONAGE REFUND" scopes the document pickers and the tran
            ' queries below.
            DocType_ID = GetDocTypeID("PATRONAGE REFUND")

            myCommandAccountBalance.Connection = myConn
            myCommandAccountBalance.CommandText = "proc_account_balance"
            myCommandAccountBalance.CommandType = CommandType.StoredProcedure

            ' The input parameters are created with empty placeholder values so that later calls
            ' only need to set them. @account_balance is the stored procedure's output.
            myCommandAccountBalance.Parameters.AddWithValue("@idaccount_register", "")
            myCommandAccountBalance.Parameters("@idaccount_register").Direction = ParameterDirection.Input

            myCommandAccountBalance.Parameters.AddWithValue("@idgl4", "")
            myCommandAccountBalance.Parameters("@idgl4").Direction = ParameterDirection.Input

            myCommandAccountBalance.Parameters.AddWithValue("@dEnddate", "")
            myCommandAccountBalance.Parameters("@dEnddate").Direction = ParameterDirection.Input

            myCommandAccountBalance.Parameters.Add("@account_balance", MySqlDbType.Double)
            myCommandAccountBalance.Parameters("@account_balance").Direction = ParameterDirection.Output

            myCommandClientClosed.Connection = myConn
            myCommandClientClosed.CommandText = "proc_check_client_closed"
            myCommandClientClosed.CommandType = CommandType.StoredProcedure

            myCommandClientClosed.Parameters.AddWithValue("@idclient", "")
            myCommandClientClosed.Parameters("@idclient").Direction = ParameterDirection.Input

            ' proc_check_client_closed returns its answer through this Bit output parameter.
            myCommandClientClosed.Parameters.Add("@client_closed", MySqlDbType.Bit)
            myCommandClientClosed.Parameters("@client_closed").Direction = ParameterDirection.Output

            ' GetLowestBalance and CheckDormant run myCommand without setting a connection, so it
            ' has to be assigned here.
            myCommand.Connection = myConn

            .dtMonthEndDate.CustomFormat = "MMMM yyyy"
            .dtPostingDate.CustomFormat = "MMM dd, yyyy"

            ' ResetValues sets iddoc_num to 0, so the FillData_Tran call below loads the header
            ' using that value.
            ResetValues()

            FillData_Accounts()
            myAdapterTran = CreateAdapterCommands_Tran_Dividend()
            ' The select commands get a 600-second timeout.
            myAdapterTran.SelectCommand.CommandTimeout = 600

            myAdapterDividend = CreateAdapterCommands_Tran_Dividend_Details()
            myAdapterDividend.SelectCommand.CommandTimeout = 600

            ' FillData_Tran runs before FillData_Dividend because it sets the IDTran that the
            ' detail query uses.
            FillData_Tran(iddoc_num)
            FillData_Dividend()

            ' These bindings target myBindingSourceTran rather than a table. When FillData_Tran
            ' later swaps the source's DataSource, the controls follow it without being bound
            ' again.
            .TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            .TextBoxDividendFactor.DataBindings.Add("Text", myBindingSourceTran, "dividend_factor")
            .dtMonthEndDate.DataBindings.Add("Text", myBindingSourceTran, "firstmonth")
            .TextBoxAllocatedIncome.DataBindings.Add("Text", myBindingSourceTran, "allocated_income")
            .NumericUpDownNumberMonths.DataBindings.Add("Text", myBindingSourceTran, "number_months")
            .CheckBoxExcludeclosed.DataBindings.Add("Checked", myBindingSourceTran, "exclude_closed")
            .CheckBoxExcludeDelinquent.DataBindings.Add("Checked", myBindingSourceTran, "exclude_dlq")
            .CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            .dtPostingDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")

            Posted_ButtonStatus()
            Disable_Parameters()

        End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim frm As Form
        ' If a report window with this title is already open as an MDI child, it is brought
        ' forward instead of opening a second one.
        For Each frm In MDIParent1.MdiChildren
            If frm.Text = "Patronage Refund Report" Then
                frm.BringToFront()
                Exit Sub
            End If
        Next
        ' The report receives the grid itself, the month names and the posting date, rather than a
        ' copy of the query results.
        Dim frmNew As New frmReportPatRef
        frmNew.dgv_distribute_pass = dgvData
        frmNew.a_month_pass = ArrayMonthName
        frmNew.posting_date_pass = dtPostingDate.Value
        frmNew.MdiParent = MDIParent1
        frmNew.Show()
        frmNew.Focus()

    End Sub

    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click

        SelectDocument()

    End Sub
    ''' <summary>
    ''' On OK, creates and saves a new header row for the chosen document number, marks that number
    ''' as used through DocumentUsed, and then enables the computation parameters.
    ''' </summary>
    Private Sub SelectDocument()
        Try
            Dim doc_num As String
            doc_num = Nothing

            ' A search value of "0" is passed to the picker for unused documents.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                'New

                If myDataSetDividend.Tables(0).Rows.Count > 0 Then
                    myDataSetDividend.Tables(0).Rows.Clear()
                End If
                ' Any detail rows from the previously loaded document have already been cleared
                ' above, before the new number is adopted.
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
                TextBoxDocNum.Text = doc_num
                ' Reloading here resets myDataSetTran and the binding source, so the new row is
                ' added to a fresh table that has the expected columns.
                FillData_Tran(iddoc_num)

                Dim rowNew As DataRow = myDataSetTran.Tables(0).NewRow()
                rowNew.Item("idproject") = ProjectID
                rowNew.Item("iddoc_num") = iddoc_num
                rowNew.Item("idusers") = gsUserID
                rowNew.Item("iddoc_type") = DocType_ID
                ' The posting date goes through DateValidation first, so the control and the saved
                ' row hold the same value.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                rowNew.Item("doc_date") = dtPostingDate.Value
                rowNew.Item("cancelled") = False
                rowNew.Item("posted") = False

                rowNew.Item("date_created") = GetServerDate()
                rowNew.Item("update_tag") = False

                rowNew.Item("firstmonth") = dtMonthEndDate.Value
                rowNew.Item("number_months") = NumericUpDownNumberMonths.Value
                rowNew.Item("exclude_closed") = CheckBoxExcludeclosed.CheckState
                rowNew.Item("exclude_dlq") = CheckBoxExcludeDelinquent.CheckState
                ' The allocated income default matches the one set in ResetValues.
                rowNew.Item("allocated_income") = 1000000
                rowNew.Item("dividend_factor") = 0.0
                rowNew.Item("idgl4") = 0

                ' The row is inserted into the database right away through the adapter's Update.
                ' EndEdit commits any pending edits in the bound controls first.
                myDataSetTran.Tables(0).Rows.Add(rowNew)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' IDTran is set from GetLastID right after the insert, before RefreshData runs.
                IDTran = GetLastID()
                DocumentUsed(iddoc_num)

                RefreshData()

                Enable_Parameters()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the header row for this project, document type and document number into a fresh
    ''' dataset. If a row exists, IDTran is taken from its iddividend column.
    ''' </summary>
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try

            ' Clearing the tables makes Fill create a new "tran" table, so Tables(0) always refers
            ' to this query's result.
            myDataSetTran.Tables.Clear()

            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
            ' When no header matches, IDTran keeps its previous value.
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(0)("iddividend")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Loads the detail rows for IDTran into the grid and the navigator, both through one binding
    ''' source.
    ''' </summary>
    Private Sub FillData_Dividend()
        Try
            myDataSetDividend.Tables.Clear()

            myAdapterDividend.SelectCommand.Parameters("@iddividend").Value = IDTran
            myAdapterDividend.Fill(myDataSetDividend, "dividend")
            myBindingSourceDividend.DataSource = myDataSetDividend.Tables(0)

            dgvData.DataSource = myBindingSourceDividend

            BindingNavigator1.BindingSource = myBindingSourceDividend


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostDividend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click

        PostDividend()

    End Sub
    ''' <summary>
    ''' Rejects a posting date that falls in an earlier calendar month than the month being
    ''' computed. For example, if the month-end is June of year Y, May of Y is cancelled, while
    ''' January of Y+1 passes because its year is greater. Setting e.Cancel keeps focus on the
    ''' control.
    ''' </summary>
    Private Sub dtPostingDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtPostingDate.Validating
        With Me
            If Year(.dtPostingDate.Value) < Year(.dtMonthEndDate.Value) Then
                e.Cancel = True
                MsgBox("Year must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
            ElseIf Year(.dtPostingDate.Value) = Year(.dtMonthEndDate.Value) Then
                If Month(.dtPostingDate.Value) < Month(.dtMonthEndDate.Value) Then
                    e.Cancel = True
                    MsgBox("Date must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)

                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Locks both parameter group boxes together. EnableButtons below reverses this.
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
    Private Sub FillData_Accounts()
        ' These locals hide the form's same-named command and adapter within this method, so the
        ' shared objects used by the balance queries are left untouched.
        Dim myCommand As New MySqlCommand
        Dim myDataSet As New DataSet
        Dim myAdapter As New MySqlDataAdapter

        Try
            myCommand.Connection = myConn

            myDataSet.Tables.Clear()
            ' The display name uses short_name when it is present and not empty, otherwise
            ' gl4_name, followed by " - " and the code.
            myCommand.CommandText = "SELECT idgl4, gl4_code, concat(IF(short_name='' or isnull(short_name),gl4_name,short_name),' - ', gl4_code) as gl_name " & _
                    "FROM gl4 WHERE idproject=@idproject ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataSet.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSet, "account")
            If myDataSet.Tables(0).Rows.Count > 0 Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myDataSet.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the footer totals from the detail table: the refund sum over all rows, the
    ''' average sum and item count over rows that are not excluded, and the count of closed rows.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim dividend As Double
            dividend = 0

            Dim average As Double
            average = 0

            Dim items As Double
            items = 0

            Dim Citems As Double
            Citems = 0
            If myDataSetDividend.Tables.Count > 0 Then
                ' DataTable.Compute returns DBNull for a sum over no matching rows, so each sum is
                ' checked before it is assigned.
                If Not IsDBNull(myDataSetDividend.Tables(0).Compute("sum(patref)", "")) Then
                    dividend = myDataSetDividend.Tables(0).Compute("sum(patref)", "")
                End If

                If Not IsDBNull(myDataSetDividend.Tables(0).Compute("sum(average)", "excluded=0")) Then
                    average = myDataSetDividend.Tables(0).Compute("sum(average)", "excluded=0")
                End If

                If Not IsDBNull(myDataSetDividend.Tables(0).Compute("count(closed)", "closed=1")) Then
                    Citems = myDataSetDividend.Tables(0).Compute("count(closed)", "closed=1")
                End If

                ' No DBNull check is made here because a count over no matching rows returns 0.
                items = myDataSetDividend.Tables(0).Compute("count(excluded)", "excluded=0")
            End If

            TextBoxTotalDividend.Text = FormatNumber(dividend, 2, True, True)
            TextBoxTotalAverage.Text = FormatNumber(average, 2, True, True)
            TextBoxTotalItems.Text = FormatNumber(items, 0, True, True)
            TextBoxClosedItems.Text = FormatNumber(Citems, 0, True, True)
            ' The allocated income is reformatted in place with two decimals and digit grouping.
            ' CDbl has to parse the text it received, including a value already formatted by an
            ' earlier call.
            TextBoxAllocatedIncome.Text = FormatNumber(CDbl(TextBoxAllocatedIncome.Text), 2, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub
    ''' <summary>
    ''' Opens the picker for used documents and, on OK, clears the form before loading the chosen
    ''' document through RefreshData.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then
                'New
                ResetValues()
                ' ResetValues has just set iddoc_num to 0, so it is assigned here before
                ' RefreshData runs.
                iddoc_num = fSelectDocumentUsed.iddoc_num_return

                RefreshData()

            End If
        Catch ex As Exception

            ' Error messages are matched against text patterns. A message containing "Column" is
            ' shown as empty columns, one containing "Duplicate" as a duplicate entry, and any
            ' other is shown unchanged.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try
    End Sub
End Class
