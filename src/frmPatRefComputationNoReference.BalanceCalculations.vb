' Computes savings-type account balances for one account register and one ledger code in several
' ways, and runs the form that records a patronage refund document. A balance is always posted
' credits minus posted debits. It can be taken at a date, through an inline query or a stored
' procedure, or as an average daily or lowest balance over the end date's month, starting from the
' balance at the previous month end. GetAverageDailyBalance, GetLowestBalance and CheckDormant
' reuse the shared myCommand, myAdapter and myDataFunction, clearing parameters and rows first, so
' their calls must not overlap. The Load handler must run before GetAccountBalance_Proc or
' Check_Client_Closed, because it prepares their stored-procedure commands and sets myCommand's
' connection. Each failure shows a message box and returns the default or partial value.
Partial Public Class frmPatRefComputationNoReference
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the sum of credits minus debits of posted lines for the register and ledger code
    ''' dated on or before the end date. It builds its own command but fills the shared
    ''' myDataFunction through myAdapterFunction, so whatever that table held before is replaced.
    ''' </summary>
    Private Function GetAccountBalance(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Double
        Dim account_balance As Double = 0

        Using cmd As New MySql.Data.MySqlClient.MySqlCommand
            Try
                With cmd
                    .Connection = myConn
                    ' Because the WHERE clause tests columns of tran and trandet_account, the LEFT
                    ' JOINs keep only lines that have both a header and a register link.
                    .CommandText = "SELECT (sum(td.credit)- sum(td.debit)) as balance " & _
                                "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                                "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                                "WHERE tl.idaccount_register=@idaccount_register " & _
                                "AND td.idgl4=@idgl4 " & _
                                "AND t.posted='1' " & _
                                "AND t.doc_date <= @dEnddate "
                    .Parameters.AddWithValue("@idaccount_register", idaccount_register)
                    .Parameters.AddWithValue("@idgl4", idgl4)
                    .Parameters.AddWithValue("@dEnddate", dAge_Enddate)
                    ' Fill adds to existing rows, so clearing first keeps Rows(0) as this query's
                    ' single aggregate row.
                    myDataFunction.Clear()
                    myAdapterFunction.SelectCommand = cmd
                    myAdapterFunction.Fill(myDataFunction)

                    With myDataFunction
                        If .Rows.Count > 0 Then
                            ' With no matching lines SUM yields NULL, whose ToString is empty, so
                            ' the balance stays 0. Otherwise the text is converted implicitly to
                            ' Double when it is added.
                            Dim balance As String = "" & .Rows(0).Item("balance").ToString & ""
                            If balance <> "" Then account_balance += balance
                        End If
                    End With

                End With

            Catch ex As Exception
                MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
            End Try
        End Using

        Return account_balance
    End Function

    ''' <summary>
    ''' Same balance through proc_account_balance, using the command prepared in the Load handler.
    ''' Only the parameter values are overwritten on each call. A NULL output or any error gives 0.
    ''' </summary>
    Private Function GetAccountBalance_Proc(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Double
        Dim account_balance As Double = 0
        Try
            myCommandAccountBalance.Parameters("@idaccount_register").Value = idaccount_register
            myCommandAccountBalance.Parameters("@idgl4").Value = idgl4
            myCommandAccountBalance.Parameters("@dEnddate").Value = dAge_Enddate
            ' The procedure reports through the @account_balance output parameter, so no result
            ' set is read.
            myCommandAccountBalance.ExecuteNonQuery()

            If IsDBNull(myCommandAccountBalance.Parameters("@account_balance").Value) = False Then
                account_balance = myCommandAccountBalance.Parameters("@account_balance").Value
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return account_balance
    End Function

    ''' <summary>
    ''' Asks proc_check_client_closed whether the client is closed. A NULL output or an error yields
    ''' False.
    ''' </summary>
    Private Function Check_Client_Closed(ByVal idclient) As Boolean
        Dim client_closed As Boolean = False

        Try
            myCommandClientClosed.Parameters("@idclient").Value = idclient
            myCommandClientClosed.ExecuteNonQuery()

            If IsDBNull(myCommandClientClosed.Parameters("@client_closed").Value) = False Then
                client_closed = myCommandClientClosed.Parameters("@client_closed").Value
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return client_closed
    End Function
    ''' <summary>
    ''' Average daily balance over the calendar month of the end date. It first takes the balance at
    ''' the previous month end. If that is zero or below it stops, otherwise it walks the month's
    ''' lines and weights each running balance by the days it is held.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate, ByVal cur_row) As Double
        Dim account_balance As Double = 0

        Try
            Dim total_days As Integer = 0
            Dim begin_datetime As String = ""
            ' Subtracting the day of the month gives the last day of the previous month. An end
            ' date of 15 March goes back 15 days to the last day of February.
            Dim begin_date As Date = DateAdd("d", -1 * DatePart("d", dAge_Enddate), dAge_Enddate)
            begin_datetime = Format(begin_date, "yyyy-MM-dd")

            ' Clearing the parameters drops those left by the other routines that share myCommand,
            ' so each query runs with only its own.
            With myCommand
                .Parameters.Clear()
                .CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " & _
                            "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                            "WHERE tl.idaccount_register=@idaccount_register " & _
                            "AND td.idgl4=@idgl4 " & _
                            "AND t.posted='1' " & _
                            "AND t.doc_date <= @begin_date "
                .Parameters.AddWithValue("@idaccount_register", idaccount_register)
                .Parameters.AddWithValue("@idgl4", idgl4)
                .Parameters.AddWithValue("@begin_date", begin_datetime)
                myDataFunction.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myDataFunction)

                With myDataFunction
                    If .Rows.Count > 0 Then
                        Dim balance As String = "" & .Rows(0).Item("balance").ToString & ""
                        If balance <> "" Then account_balance += balance
                    End If
                End With

                ' Exit Function returns the function's own default value, 0, so an opening balance
                ' at or below zero averages 0 whatever happens later in the month.
                If account_balance <= 0 Then
                    account_balance = 0
                    Exit Function
                End If

                .Parameters.Clear()
                ' Lines are matched on the month and year of the end date, so every day of that
                ' month counts, including days after the end date. Ordering by date, then
                ' last_update, makes the running balance follow posting order within a day.
                .CommandText = "SELECT t.doc_date, td.credit, td.debit " & _
                            "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                            "WHERE tl.idaccount_register=@idaccount_register " & _
                            "AND td.idgl4=@idgl4 " & _
                            "AND t.posted='1' " & _
                            "AND month(t.doc_date) =@month " & _
                            "AND year(t.doc_date) =@year " & _
                            "ORDER BY t.doc_date, t.last_update "
                .Parameters.AddWithValue("@idaccount_register", idaccount_register)
                .Parameters.AddWithValue("@idgl4", idgl4)
                .Parameters.AddWithValue("@month", Month(dAge_Enddate))
                .Parameters.AddWithValue("@year", Year(dAge_Enddate))

                myDataFunction.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myDataFunction)
                With myDataFunction
                    ' With no lines in the month, the opening balance is returned unchanged.
                    If .Rows.Count > 0 Then

                        Dim debit As Double = 0
                        Dim credit As Double = 0
                        Dim x As Integer
                        Dim temp_account_balance As Double = account_balance
                        ' The opening balance is held from the 1st of the month to the day before
                        ' the first line.
                        total_days = DateDiff("d", begin_date, .Rows(0).Item("doc_date")) - 1
                        Dim total_sum As Double = temp_account_balance * total_days

                        For x = 0 To .Rows.Count - 1
                            debit = .Rows(x).Item("debit")
                            credit = .Rows(x).Item("credit")
                            ' The last line's span ends at the 1st of the next month, and
                            ' DateSerial rolls month 13 into January. A last line on 25 April
                            ' gives 6 days.
                            Dim days As Integer = DateDiff("d", .Rows(x).Item("doc_date"), If(x < .Rows.Count - 1, .Rows(x + 1).Item("doc_date"), DateSerial(Year(dAge_Enddate), Month(dAge_Enddate) + 1, 1)))
                            temp_account_balance += (credit - debit)
                            ' A running balance below zero is left out of both the sum and the
                            ' day count. Overdrawn days neither lower the average nor add a sample.
                            If temp_account_balance < 0 Then Continue For
                            total_sum += temp_account_balance * days
                            total_days += days
                        Next

                        ' This averages the balance per calendar day: each running balance counts
                        ' for the days it is held, until the next line's day (0 days for an earlier
                        ' line of the same day), the last one to the month end. With an opening
                        ' balance of 100 and +50 on the 31st of a 31-day month, the result is
                        ' (100 x 30 + 150) / 31 = 101.61.
                        If total_days > 0 Then account_balance = total_sum / total_days

                    End If
                End With
            End With

        Catch ex As Exception
            ' After a failure the value returned is whatever account_balance held at that moment,
            ' for example the opening balance if the second query fails.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return account_balance
    End Function

    ''' <summary>
    ''' Lowest balance over the end date's month. It starts from the balance at the previous month
    ''' end and returns the smallest non-negative running balance reached after any of the month's
    ''' lines, or 0 when the opening balance is zero or below.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Double
        Dim account_balance As Double = 0

        Try
            Dim temp_account_balance As Double = 0
            Dim lowestBalance As Double = 0
            Dim begin_datetime As String = ""
            Dim begin_date As Date = DateAdd("d", -1 * DatePart("d", dAge_Enddate), dAge_Enddate)
            begin_datetime = Format(begin_date, "yyyy-MM-dd")

            With myCommand
                .Parameters.Clear()
                .CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " & _
                            "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                            "WHERE tl.idaccount_register=@idaccount_register " & _
                            "AND td.idgl4=@idgl4 " & _
                            "AND t.posted='1' " & _
                            "AND t.doc_date <= @begin_date "
                .Parameters.AddWithValue("@idaccount_register", idaccount_register)
                .Parameters.AddWithValue("@idgl4", idgl4)
                .Parameters.AddWithValue("@begin_date", begin_datetime)
                myDataFunction.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myDataFunction)

                With myDataFunction
                    If .Rows.Count > 0 Then
                        Dim balance As String = "" & .Rows(0).Item("balance").ToString & ""
                        If balance <> "" Then account_balance += balance
                    End If
                End With

                If account_balance <= 0 Then
                    account_balance = 0
                    ' As in GetAverageDailyBalance, Exit Function returns the default 0.
                    Exit Function
                End If

                ' Seeding the minimum with the opening balance means the result never exceeds it.
                ' With an opening balance of 500 and lines of +100, -400 and +50, the running
                ' balances are 600, 200 and 250, so the result is 200.
                lowestBalance = account_balance
                temp_account_balance = account_balance

                .Parameters.Clear()
                .CommandText = "SELECT td.credit, td.debit " & _
                            "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                            "WHERE tl.idaccount_register=@idaccount_register " & _
                            "AND td.idgl4=@idgl4 " & _
                            "AND t.posted='1' " & _
                            "AND month(t.doc_date) =@month " & _
                            "AND year(t.doc_date) =@year " & _
                            "ORDER BY t.doc_date, t.last_update "
                .Parameters.AddWithValue("@idaccount_register", idaccount_register)
                .Parameters.AddWithValue("@idgl4", idgl4)
                .Parameters.AddWithValue("@month", Month(dAge_Enddate))
                .Parameters.AddWithValue("@year", Year(dAge_Enddate))

                myDataFunction.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myDataFunction)
                With myDataFunction
                    If .Rows.Count > 0 Then
                        Dim debit As Double = 0
                        Dim credit As Double = 0
                        Dim x As Integer
                        Dim reset_variable As Boolean = True

                        For x = 0 To .Rows.Count - 1
                            ' Credit and debit go through their text form and are converted
                            ' implicitly to Double.
                            debit = .Rows(x).Item("debit").ToString
                            credit = .Rows(x).Item("credit").ToString
                            temp_account_balance += (credit - debit)

                            ' In both branches a negative running balance is passed over and never
                            ' becomes the minimum. A run of 500 then -50 leaves the lowest at 500.
                            ' The flag only records that a non-negative line has been seen.
                            If reset_variable = True Then
                                If temp_account_balance < 0 Then Continue For
                                If lowestBalance > temp_account_balance Then lowestBalance = temp_account_balance
                                reset_variable = False
                            Else
                                If temp_account_balance < 0 Then Continue For
                                If lowestBalance > temp_account_balance Then lowestBalance = temp_account_balance
                            End If
                        Next

                        account_balance = lowestBalance
                    End If
                End With
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return account_balance
    End Function

    ''' <summary>
    ''' Reports a register as dormant when it has no posted lines for the ledger code anywhere in
    ''' the end date's calendar month. Only the row count is examined, not the amounts. An error
    ''' yields False.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        Dim bDormant As Boolean = False
        Try
            Dim total_days As Integer = 0
            Dim count_days As Integer = 0
            With myCommand
                ' check if dormant
                .Parameters.Clear()
                .CommandText = "SELECT td.credit, td.debit " & _
                        "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                        "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                        "WHERE tl.idaccount_register=@idaccount_register " & _
                        "AND td.idgl4=@idgl4 " & _
                        "AND t.posted='1' " & _
                        "AND month(t.doc_date) =@month " & _
                        "AND year(t.doc_date) =@year " & _
                        "ORDER BY t.doc_date, t.last_update "
                .Parameters.AddWithValue("@idaccount_register", idaccount_register)
                .Parameters.AddWithValue("@idgl4", idgl4)
                .Parameters.AddWithValue("@month", Month(dAge_Enddate))
                .Parameters.AddWithValue("@year", Year(dAge_Enddate))

                myDataFunction.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myDataFunction)
                With myDataFunction
                    If .Rows.Count <= 0 Then
                        bDormant = True
                    End If
                End With
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return bDormant
    End Function

    ''' <summary>
    ''' Clears the document fields and restores the defaults: 12 months, an allocated income of
    ''' 1000000 and zero totals.
    ''' </summary>
    Private Sub ResetValues()
        With Me
            .TextBoxDocNum.Text = ""

            ' Zero IDs mean no document is selected. The Load handler then loads the transaction
            ' for this iddoc_num.
            IDTran = 0
            iddoc_num = 0

            .TextBoxTotalItems.Text = "0"
            .TextBoxTotalDividend.Text = "0"
            .TextBoxTotalAverage.Text = "0"
            .TextBoxDividendFactor.Text = "0"
            .NumericUpDownNumberMonths.Value = 12
            .TextBoxAllocatedIncome.Text = "1000000"
            .lblProgress1.Text = "Progress"

            ' Dividend rows are cleared only when the data set already has a table, since
            ' Tables(0) would fail on an empty collection.
            If myDataSetDividend.Tables.Count > 0 Then
                myDataSetDividend.Tables(0).Rows.Clear()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The order matters here. The two stored-procedure commands are prepared once with placeholder
    ''' inputs, and the other routines later overwrite those values. The adapters are created before
    ''' FillData_Tran uses myAdapterTran. The bindings are added after FillData_Tran has set
    ''' myBindingSourceTran's data source.
    ''' </summary>
    Private Sub frmDividendComputation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With Me
                DocType_ID = GetDocTypeID("PATRONAGE REFUND")

                With myCommandAccountBalance
                    .Connection = myConn
                    .CommandText = "proc_account_balance"
                    .CommandType = CommandType.StoredProcedure

                    .Parameters.AddWithValue("@idaccount_register", "")
                    .Parameters("@idaccount_register").Direction = ParameterDirection.Input

                    .Parameters.AddWithValue("@idgl4", "")
                    .Parameters("@idgl4").Direction = ParameterDirection.Input

                    .Parameters.AddWithValue("@dEnddate", "")
                    .Parameters("@dEnddate").Direction = ParameterDirection.Input

                    ' The output parameters are added with AddWithValue and then marked Output.
                    ' After ExecuteNonQuery, their Value holds what the procedure returns.
                    .Parameters.AddWithValue("@account_balance", MySql.Data.MySqlClient.MySqlDbType.Double)
                    .Parameters("@account_balance").Direction = ParameterDirection.Output
                End With

                With myCommandClientClosed
                    .Connection = myConn
                    .CommandText = "proc_check_client_closed"
                    .CommandType = CommandType.StoredProcedure

                    .Parameters.AddWithValue("@idclient", "")
                    .Parameters("@idclient").Direction = ParameterDirection.Input

                    .Parameters.AddWithValue("@client_closed", MySql.Data.MySqlClient.MySqlDbType.Bit)
                    .Parameters("@client_closed").Direction = ParameterDirection.Output
                End With

                myCommand.Connection = myConn
                dtMonthEndDate.CustomFormat = "MMMM yyyy"
                dtPostingDate.CustomFormat = "MMM dd, yyyy"

                ResetValues()
                FillData_Accounts()

                myAdapterTran = CreateAdapterCommands_Tran_Dividend()
                ' Both adapters' select commands get a 600-second timeout.
                myAdapterTran.SelectCommand.CommandTimeout = 600

                myAdapterDividend = CreateAdapterCommands_Tran_Dividend_Details()
                myAdapterDividend.SelectCommand.CommandTimeout = 600

                FillData_Tran(iddoc_num)
                FillData_Dividend()

                ' Each control's Text or Checked property follows the current row of
                ' myBindingSourceTran, so the fields show whichever transaction row FillData_Tran
                ' loaded last.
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
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' An open report window is found by its title text and brought forward instead of opening a
    ''' second one. Otherwise a new report form gets the grid, the month names and the posting date.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        For Each openform As Form In MDIParent1.MdiChildren
            If openform.Text = "Patronage Refund Report" Then
                openform.BringToFront()
                Exit Sub
            End If
        Next

        Dim frmSub As New frmReportPatRef
        frmSub.dgv_distribute_pass = dgvData
        frmSub.a_month_pass = ArrayMonthName
        frmSub.posting_date_pass = dtPostingDate.Value
        frmSub.MdiParent = MDIParent1
        frmSub.Show()
        frmSub.Focus()
    End Sub
    ''' <summary>
    ''' Select a document.
    ''' </summary>
    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    ''' <summary>
    ''' When the dialog returns OK, it clears the dividend rows and reloads the transaction for the
    ''' chosen document number. It then appends a new row built from the form's current settings,
    ''' saves it, reads its new ID, marks the document used, refreshes and enables the parameters.
    ''' Cancelling changes nothing.
    ''' </summary>
    Private Sub SelectDocument()
        Try
            Dim doc_num As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Tables(0) of myDataSetDividend is taken to exist here, so a data set without
                ' tables would fail.
                If myDataSetDividend.Tables(0).Rows.Count > 0 Then myDataSetDividend.Tables(0).Rows.Clear()

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
                TextBoxDocNum.Text = doc_num

                FillData_Tran(iddoc_num)

                Dim dr As DataRow = myDataSetTran.Tables(0).NewRow
                dr("idproject") = ProjectID
                dr("iddoc_num") = iddoc_num
                dr("idusers") = gsUserID
                dr("iddoc_type") = DocType_ID
                ' The posting date passes through DateValidation before it is shown and stored in
                ' the row.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                dr("doc_date") = dtPostingDate.Value
                dr("cancelled") = False
                dr("posted") = False
                dr("date_created") = GetServerDate()
                dr("update_tag") = False
                dr("firstmonth") = dtMonthEndDate.Value
                dr("number_months") = NumericUpDownNumberMonths.Value
                ' CheckState is stored, so Unchecked saves 0 and Checked saves 1.
                dr("exclude_closed") = CheckBoxExcludeclosed.CheckState
                dr("exclude_dlq") = CheckBoxExcludeDelinquent.CheckState
                dr("allocated_income") = 1000000
                dr("dividend_factor") = 0.0
                dr("idgl4") = 0
                myDataSetTran.Tables(0).Rows.Add(dr)

                ' EndEdit commits pending edits from bound controls before Update writes the added
                ' row to the database.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                ' IDTran comes from GetLastID after the insert, replacing any value FillData_Tran
                ' set from an earlier row.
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
    ''' Drops every table in myDataSetTran, refills "tran" for the project, document type and
    ''' document number, and rebinds myBindingSourceTran. IDTran is set from the first row's
    ''' iddividend only when a row is found, otherwise it keeps its previous value. The cursor is
    ''' reset even after an error.
    ''' </summary>
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            myDataSetTran.Tables.Clear()
            ' CInt fails on a non-numeric ProjectID or DocType_ID. The catch below then reports
            ' it, and the data set is left without tables.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(0).Item("iddividend")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
