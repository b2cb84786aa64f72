' Computes a patronage refund for a project and stores it as dividend detail rows. Process_Patref
' loads one row per client holding a posted, released loan in the project. For each client it adds
' up the month-end balances from GetInterestBalance over NumericUpDownNumberMonths months,
' starting at the chosen month. It divides the allocated income by the grand total of those sums
' to get a dividend factor, then multiplies each client's sum by that factor. The rows go into
' myDataSetDividend and are saved with the myDataSetTran table through the class-level adapters,
' then committed on myConn. The remaining functions each return a balance, an average daily
' balance or a closed flag; on error they show a message box and return 0 or False.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Math


Partial Public Class frmPatRefComputation
    Inherits System.Windows.Forms.Form

    '\--> Formulate dividend factor ===> total patronage /total average daily balance of all clieents
    '\--> Compute for the custom dividend of each client ===> average daily balance * dividend factor

    Private Sub Process_Patref()
        ' A dividend already marked posted is never recomputed, so its stored refunds cannot be
        ' overwritten from this form.
        If CheckBoxPosted.Checked = True Then Exit Sub
        ' IDTran is written into every new detail row's iddividend, so with no saved header (0)
        ' there is nothing to attach rows to.
        If IDTran = 0 Then Exit Sub

        Dim myCommand As New MySqlCommand
        Dim trans As MySqlTransaction = Nothing
        Try
            Dim total_patronage_refund As Double = 0
            Dim patronage_allocated As Double = 0
            ' Kept as Decimal and rounded to 8 places below, so the factor shown in
            ' TextBoxDividendFactor is exactly the one each refund is multiplied by.
            Dim dividend_factor As Decimal = 0

            Dim numMonth As Integer
            Dim AgeEndDate As String
            ' Indexes 1 to 12 hold month-end dates as text for the query; index 0 is never filled.
            Dim ArrayDate(12) As String

            Dim mysql As String

            Dim StartDate As Date
            Dim EndDate As Date
            Dim ts As TimeSpan
            Dim duration As String

            Dim advances As Double
            Dim excluded As Boolean
            Dim closed As Boolean
            Dim orderby As String = ""

            ' Indexes 1 to 12 hold one client's rounded month-end balances; index 0 stays 0.
            Dim AccountMonths(12) As Double
            Dim total_average_daily_balance As Double
            Dim total_average_dividend As Double
            Dim idloan As String
            Dim idclient As String
            Dim idgl4 As String
            Dim existing_account As Boolean
            Dim month_index As Integer
            Dim total_custom_patref As Double
            Dim patref As Double
            Dim client_closed As Boolean



            Dim PatRefExclude As Boolean
            Dim dRow As DataRow
            Dim rows_count As Integer
            Dim counter As Integer
            Dim iddividend As String
            Dim total_patref As Double
            Dim upper_count As Integer
            Dim Checking As Boolean
            Dim Noloan As Boolean
            Dim TaxRate As Decimal
            Dim patref_count As Integer
            Dim excluded_patref As Boolean
            Dim SQL As String
            Dim prem_rate As Decimal
            Dim amount_computed As Double
            Dim PatRefRevenue As Double

            ' Parameters and posting are locked before the prompt; the Finally block re-enables
            ' posting and buttons on every exit path, including the No answer, while parameters
            ' stay disabled.
            Disable_Parameters()
            Disable_Posting()

            total_average_daily_balance = 0
            patronage_allocated = 0
            dividend_factor = 0

            ' The default button is No, so pressing Enter cancels. At this point trans is still
            ' Nothing, so Finally has nothing to dispose.
            If MsgBox("Continue processing the patronage refund?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then
                Exit Sub
            End If

            ' Start and end times both come from the server clock, so the duration shown later
            ' does not depend on the client's clock.
            StartDate = GetServerDate()

            DisableButtons()

            SQL = ""
            prem_rate = 0
            amount_computed = 0

            ' Reading row 0 throws when the header table is empty; the Catch block then reports it
            ' and nothing is committed.
            iddividend = myDataSetTran.Tables(0).Rows(0)("iddividend")

            ' Old details are deleted in the database before anything is computed. The
            ' replacements only reach the database through the Update calls at the end, and
            ' the delete is committed with them, so a run that fails keeps the old details.
            trans = myConn.BeginTransaction()
            Delete_Dividend_Details(iddividend)

            If myDataSetDividend.Tables(0).Rows.Count > 0 Then
                ' Clearing the in-memory rows removes them without marking them as deletions, so
                ' the later Update only inserts the newly built rows.
                myDataSetDividend.Tables(0).Rows.Clear()
            End If

            TextBoxDividendFactor.Text = "0"
            total_custom_patref = 0

            AgeEndDate = Format(dtMonthEndDate.Value, "yyyy-MM-dd")
            ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' ReDim with no Preserve discards any earlier contents, giving a fresh array indexed 0
            ' to 12.
            ReDim ArrayDate(12)

            ' The first column is the end of the chosen month. Later columns move forward one
            ' month each, so ArrayDate(3) is the month end two months after the chosen month.
            ArrayDate(1) = Format(LastDayOfMonth(dtMonthEndDate.Value), "yyyy-MM-dd")
            ' "MMM" gives the current culture's abbreviated month name; it is upper-cased for the
            ' grid headers mon1 to mon12.
            ArrayMonthName(1) = dtMonthEndDate.Value.ToString("MMM").ToUpper

            For a As Integer = 2 To 12 Step 1
                ArrayDate(a) = Format(LastDayOfMonth(dtMonthEndDate.Value.AddMonths(a - 1)), "yyyy-MM-dd")
                ArrayMonthName(a) = dtMonthEndDate.Value.AddMonths(a - 1).ToString("MMM").ToUpper
            Next

            dgvData.Columns("mon1").HeaderText = ArrayMonthName(1)
            dgvData.Columns("mon2").HeaderText = ArrayMonthName(2)
            dgvData.Columns("mon3").HeaderText = ArrayMonthName(3)
            dgvData.Columns("mon4").HeaderText = ArrayMonthName(4)
            dgvData.Columns("mon5").HeaderText = ArrayMonthName(5)
            dgvData.Columns("mon6").HeaderText = ArrayMonthName(6)
            dgvData.Columns("mon7").HeaderText = ArrayMonthName(7)
            dgvData.Columns("mon8").HeaderText = ArrayMonthName(8)
            dgvData.Columns("mon9").HeaderText = ArrayMonthName(9)
            dgvData.Columns("mon10").HeaderText = ArrayMonthName(10)
            dgvData.Columns("mon11").HeaderText = ArrayMonthName(11)
            dgvData.Columns("mon12").HeaderText = ArrayMonthName(12)

            orderby = ""
            ' orderby is appended straight into the SQL text, but it can only be one of these two
            ' fixed strings.
            If RadioButtonCode.Checked = True Then
                orderby = "ORDER BY c.client_code"
            Else
                orderby = "ORDER BY c.account_name"
            End If

            myDataSetDividend.Tables(0).Rows.Clear()
            myData.Clear()
            lblProgress1.Text = ""

            myCommand.Connection = myConn

            '----> Existing Loan
            myCommand.CommandText = "SELECT a.idloan, d.doc_num as reference, c.idclient, c.client_code as code, " &
                                    "c.account_name as name, g.gl4_name, a.idgl4, " &
                                    "c.closed " &
                                    "FROM loan a " &
                                    "LEFT JOIN gl4 g on g.idgl4=a.idgl4 " &
                                    "LEFT JOIN client c on c.idclient=a.idclient " &
                                    "LEFT JOIN doc_num d on d.iddoc_num=a.iddoc_num " &
                                    "WHERE a.posted='1' AND a.idproject =@idproject AND a.released ='1' " &
                                    "GROUP BY idclient " & orderby
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myAdapter.SelectCommand = myCommand
            ' myData was cleared just before, so Fill does not append to rows left from an earlier
            ' run.
            myAdapter.Fill(myData)
            With myData
                If .Rows.Count > 0 Then
                    lblProgress1.Text = "Processing patronage..."
                    Application.DoEvents()

                    upper_count = .Rows.Count
                    counter = 0

                    idloan = ""
                    idclient = ""
                    idgl4 = ""

                    total_average_daily_balance = 0
                    patronage_allocated = 0
                    dividend_factor = 0
                    patref = 0

                    ReDim AccountMonths(12)
                    ' The loops below index ArrayDate and AccountMonths up to numMonth, so it must
                    ' stay between 1 and 12.
                    numMonth = Convert.ToInt32(NumericUpDownNumberMonths.Value)

                    For rows_count = 0 To .Rows.Count - 1

                        total_average_daily_balance = 0

                        idclient = .Rows(rows_count)("idclient") & ""
                        idloan = .Rows(rows_count)("idloan") & ""
                        idgl4 = .Rows(rows_count)("idgl4") & ""
                        ' Clears all 13 slots (0 to 12), so months beyond numMonth stay 0 instead
                        ' of keeping the previous client's balances.
                        Array.Clear(AccountMonths, 0, 13)

                        existing_account = False
                        For month_index = 1 To numMonth Step 1
                            ' Each month-end balance is rounded to 2 places before being summed,
                            ' so the stored mon values add up to the stored total.
                            AccountMonths(month_index) = Math.Round(GetInterestBalance(idclient, idgl4, ArrayDate(month_index)), 2)

                            ' A client gets a row only if at least one month is positive. Months
                            ' that are negative still count in the sum below, so balances of 500
                            ' and -200 give a total of 300.
                            If AccountMonths(month_index) > 0 Then
                                existing_account = True
                            End If
                        Next

                        If existing_account = True Then

                            total_average_daily_balance = 0
                            For month_index = 1 To numMonth Step 1
                                ' The "average" is the plain sum of the monthly balances and is
                                ' not divided by numMonth. Every client is treated alike, and the
                                ' factor divides by the total of these same sums, so the refunds
                                ' would be the same either way.
                                total_average_daily_balance += AccountMonths(month_index)
                            Next

                            client_closed = False
                            If Get_Client_Closed(idclient) = True Then
                                client_closed = True
                            End If

                            dRow = myDataSetDividend.Tables(0).NewRow
                            dRow.Item("iddividend") = IDTran
                            dRow.Item("idgl4") = .Rows(rows_count)("idgl4") & ""
                            dRow.Item("idclient") = .Rows(rows_count)("idclient") & ""
                            dRow.Item("idaccount_register") = 0

                            dRow.Item("excluded") = False
                            dRow.Item("average") = total_average_daily_balance
                            ' When closed clients are excluded, they still get a row, flagged
                            ' excluded with an average of 0. Their refund therefore also ends up
                            ' 0.
                            If CheckBoxExcludeclosed.Checked Then
                                If client_closed = True Then
                                    dRow.Item("excluded") = True
                                    dRow.Item("average") = 0
                                    total_average_daily_balance = 0
                                End If
                            End If
                            dRow.Item("closed") = (client_closed)

                            dRow.Item("dlq") = False
                            dRow.Item("dividend") = 0
                            dRow.Item("patref") = 0
                            dRow.Item("average") = total_average_daily_balance

                            dRow.Item("doc_num") = ""
                            dRow.Item("client_code") = .Rows(rows_count)("code") & ""
                            dRow.Item("account_name") = .Rows(rows_count)("name") & ""
                            dRow.Item("short_name") = ""

                            dRow.Item("mon1") = AccountMonths(1)
                            dRow.Item("mon2") = AccountMonths(2)
                            dRow.Item("mon3") = AccountMonths(3)
                            dRow.Item("mon4") = AccountMonths(4)
                            dRow.Item("mon5") = AccountMonths(5)
                            dRow.Item("mon6") = AccountMonths(6)
                            dRow.Item("mon7") = AccountMonths(7)
                            dRow.Item("mon8") = AccountMonths(8)
                            dRow.Item("mon9") = AccountMonths(9)
                            dRow.Item("mon10") = AccountMonths(10)
                            dRow.Item("mon11") = AccountMonths(11)
                            dRow.Item("mon12") = AccountMonths(12)
                            myDataSetDividend.Tables(0).Rows.Add(dRow)

                            If CheckBoxExcludeclosed.Checked Then
                                If client_closed = False Then
                                    ' Excluded closed clients add nothing here; their total was
                                    ' already set to 0 above, so skipping them and adding 0 give
                                    ' the same allocation.
                                    patronage_allocated += total_average_daily_balance
                                End If
                            Else
                                patronage_allocated += total_average_daily_balance
                            End If

                        End If

                        counter = counter + 1
                        ' The Double result is rounded to an Integer for the bar, so client 1 of 3
                        ' shows 33 (from 33.33).
                        ProgressBar1.Value = (counter / upper_count) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, True)
                        Application.DoEvents()

                    Next rows_count

                    ' CDbl throws on non-numeric text in TextBoxAllocatedIncome; the Catch block
                    ' reports it and nothing is saved.
                    total_patronage_refund = Math.Round(CDbl(TextBoxAllocatedIncome.Text), 2)

                    ' When no client has a positive total, the factor stays 0 and every refund
                    ' below comes out 0.
                    If patronage_allocated > 0 Then
                        ' For example, an income of 10,000 over totals of 30,000 and 10,000 gives
                        ' a factor of 10,000 / 40,000 = 0.25.
                        dividend_factor = Math.Round(total_patronage_refund / patronage_allocated, 8)
                    End If

                    TextBoxDividendFactor.Text = CStr(dividend_factor)
                End If
            End With

            With myDataSetDividend.Tables(0)
                If .Rows.Count > 0 Then
                    lblProgress1.Text = "Processing patronage refund..."
                    Application.DoEvents()

                    counter = 0
                    upper_count = .Rows.Count
                    total_patref = 0
                    '===> custom_patref 
                    For rows_count = 0 To .Rows.Count - 1
                        Checking = False
                        ' The flag is read back from the row built above, so this pass needs no
                        ' second query per client.
                        Checking = .Rows(rows_count)("closed")

                        If CheckBoxExcludeclosed.Checked = True Then
                            If Checking = True Then
                                ' Skipping to Pen leaves patref at 0 but still advances the
                                ' progress bar, so the bar reaches 100 percent.
                                GoTo Pen
                            End If
                        End If

                        patref = Math.Round(.Rows(rows_count)("average"), 2)

                        ' Each refund is rounded separately, so the total can differ from the
                        ' income by cents. An income of 100 split over three equal totals gives a
                        ' factor of 33.33333333 and refunds of 33.33 each, totalling 99.99.
                        amount_computed = Math.Round(CDbl(patref * dividend_factor), 2)
                        .Rows(rows_count)("patref") = amount_computed
                        total_patref += amount_computed
Pen:
                        counter = counter + 1
                        ProgressBar1.Value = (counter / upper_count) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, True)
                        Application.DoEvents()
                    Next rows_count

                    TextBoxTotalDividend.Text = FormatNumber(Math.Round(total_patref, 2), 2, True, True)
                End If
            End With


            lblProgress1.Text = "Saving patronage refund..."
            Application.DoEvents()

            ' Validate and EndEdit push any pending grid edits into the tables first, so Update
            ' writes what is shown.
            Me.Validate()
            myBindingSourceDividend.EndEdit()
            myAdapterDividend.Update(myDataSetDividend.Tables(0))

            myBindingSourceTran.EndEdit()
            ' The header row is saved next, with the factor and totals bound from the form. Commit
            ' then makes the delete and both updates take effect together.
            myAdapterTran.Update(myDataSetTran.Tables(0))
            trans.Commit()

            EndDate = GetServerDate()
            ts = EndDate - StartDate
            duration = ts.ToString
            lblProgress1.Text = "Duration =" & duration.ToString

            RefreshTotals()

        Catch ex As Exception
            ' Any failure from the prompt onward lands here, before Commit, so the transaction is
            ' disposed uncommitted.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' This runs on success, on error, and after the No answer at the prompt. Disposing
            ' a transaction that was not committed rolls it back.
            myCommand.Dispose()
            If trans IsNot Nothing Then trans.Dispose()
            Me.Cursor = Cursors.Default
            EnableButtons()
            Disable_Parameters()
            Enable_Posting()

        End Try
    End Sub

    ''' <summary>
    ''' The arguments are untyped and passed as query values as given. The result is credits minus
    ''' debits of posted transactions on or before dAge_Enddate for that account register and idgl4.
    ''' </summary>
    Private Function GetAccountBalance(idaccount_register, idgl4, dAge_Enddate) As Double
        Dim mysql As String
        Dim SQL As String
        Dim iddoc_num As String
        Dim idclient As String
        Dim idaccount As String

        Dim balance As String
        Dim function_amount As Double = 0

        Dim myCommand As New MySqlCommand
        Try

            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT " &
                                    "(sum(td.credit)- sum(td.debit)) as balance " &
                                    "FROM trandet td " &
                                    "LEFT JOIN tran t on t.idtran=td.idtran " &
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                    "WHERE tl.idaccount_register=@idaccount_register " &
                                    "AND td.idgl4=@idgl4 " &
                                    "AND t.posted='1' " &
                                    "AND t.doc_date <= @dAge_Enddate "
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@dAge_Enddate", dAge_Enddate)
            ' myDataFunction is shared with GetAverageDailyBalance, so it is cleared before each
            ' Fill to avoid reading another call's row.
            myDataFunction.Clear()
            myAdapterFunction.SelectCommand = myCommand
            myAdapterFunction.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then

                    ' SUM over no matching rows gives NULL, which becomes an empty string here, so
                    ' an account with no transactions returns 0.
                    balance = .Rows(0)("balance").ToString & ""
                    If balance <> "" Then
                        ' The string is converted implicitly to Double when added.
                        function_amount += balance
                    End If

                End If
            End With

        Catch ex As Exception
            ' On error the message is shown and 0 is returned, so a caller cannot tell a failed
            ' query from a zero balance.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            myCommand.Dispose()
        End Try

        Return function_amount
    End Function

    Private Function GetAccountBalance_Proc(idaccount_register, idgl4, dAge_Enddate) As Double
        Dim function_amount As Double = 0

        Try
            ' The prepared class-level command must already define these three inputs and the
            ' @account_balance output; looking up a missing name throws and is reported as 0.
            myCommandAccountBalance.Parameters("@idaccount_register").Value = idaccount_register
            myCommandAccountBalance.Parameters("@idgl4").Value = idgl4
            myCommandAccountBalance.Parameters("@dEnddate").Value = dAge_Enddate

            myCommandAccountBalance.ExecuteNonQuery()

            ' The output value is read after execution; DBNull leaves the result at 0.
            If Not IsDBNull(myCommandAccountBalance.Parameters("@account_balance").Value) Then
                function_amount = myCommandAccountBalance.Parameters("@account_balance").Value
            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return function_amount
    End Function

    Private Function Check_Client_Closed(idclient) As Boolean
        Dim function_amount As Boolean = False

        Try
            ' Same pattern as GetAccountBalance_Proc: the output @client_closed is read after
            ' execution, and DBNull or an error gives False.
            myCommandClientClosed.Parameters("@idclient").Value = idclient
            myCommandClientClosed.ExecuteNonQuery()

            If Not IsDBNull(myCommandClientClosed.Parameters("@client_closed").Value) Then
                function_amount = myCommandClientClosed.Parameters("@client_closed").Value
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return function_amount
    End Function

    ''' <summary>
    ''' Averages the daily balance in the month of dAge_Enddate, starting from the balance at the
    ''' end of the previous month: each running balance counts for the days it is held. For
    ''' example, an opening of 1,000 and +500 on the 31st of a 31-day month give
    ''' (1,000 x 30 + 1,500) / 31 = 1,016.13. It uses the class-level myCommand and myAdapter, so
    ''' myCommand must already have its connection set.
    ''' </summary>
    Private Function GetAverageDailyBalance(idaccount_register, idgl4, dAge_Enddate, cur_row) As Double
        Dim afactor As Double
        Dim afactor_count As Integer
        Dim dateprev As Date

        Dim dayprev As Integer
        Dim dayprev_count As Integer
        Dim aCredit As Double
        Dim aDebit As Double
        Dim SQL As String
        Dim idtran As String
        Dim orderby As String
        Dim balance As String
        Dim function_amount As Double = 0

        Dim count As Integer
        Dim first_month As String
        Dim first_month_date As String
        Dim endmonth As String
        Dim totallastYear As Double
        Dim totalRestOfyear As Double
        Dim totalThisYear As Double

        Dim startmonth As String
        Dim startdate As String
        Dim start_first_month_date As String
        Dim lastmonth_number As Integer
        Dim month_total_credit(12) As Double
        Dim month_total_debit(12) As Double
        Dim month_endto_date(12) As Double

        Dim closed As Boolean

        Try
            dayprev_count = 0

            First_Month_Date = ""

            'previous month
            dateprev = DateAdd("d", -1 * (DatePart("d", dAge_Enddate)), dAge_Enddate)
            ' Subtracting the day of the month from dAge_Enddate gives the last day of the
            ' previous month, whatever day the end date falls on; the balance up to it is the
            ' opening balance.
            First_Month_Date = Format(dateprev, "yyyy-MM-dd")

            myCommand.CommandText = "SELECT " &
                                    "sum(td.credit)- sum(td.debit) as balance " &
                                    "FROM trandet td " &
                                    "LEFT JOIN tran t on t.idtran=td.idtran " &
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                    "WHERE tl.idaccount_register=@idaccount_register " &
                                    "AND td.idgl4=@idgl4 " &
                                    "AND t.posted='1' " &
                                    "AND t.doc_date <= @first_month_date "
            ' The command is shared, so old parameters are removed before each query; otherwise
            ' AddWithValue would add duplicate names.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@first_month_date", First_Month_Date)
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    balance = .Rows(0)("balance").ToString & ""
                    If balance <> "" Then
                        function_amount += balance
                    End If
                End If
            End With

            ' An account that opens the month at zero or below returns 0 regardless of what
            ' happens during the month.
            If function_amount <= 0 Then
                function_amount = 0
                Exit Function
            End If

            myCommand.CommandText = "SELECT " &
                                    "t.doc_date, td.credit, td.debit " &
                                    "FROM trandet td " &
                                    "LEFT JOIN tran t on t.idtran=td.idtran " &
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                    "WHERE tl.idaccount_register=@idaccount_register " &
                                    "AND td.idgl4=@idgl4 " &
                                    "AND t.posted='1' " &
                                    "AND month(t.doc_date) =@month " &
                                    "AND year(t.doc_date) =@year " &
                                    "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Only the month and year of dAge_Enddate are used, so every transaction in that
            ' calendar month counts, including any after the end date's day.
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then

                    aDebit = 0
                    aCredit = 0
                    afactor = function_amount
                    ' The opening balance is held from the 1st of the month to the day before the
                    ' first transaction.
                    dayprev_count = DateDiff("d", dateprev, .Rows(0)("doc_date")) - 1
                    ' With a first transaction on the 5th, the opening balance is weighted by 5 -
                    ' 1 = 4 days.
                    totalThisYear = afactor * dayprev_count

                    For afactor_count = 0 To .Rows.Count - 1 Step 1

                        aDebit = .Rows(afactor_count)("debit")
                        aCredit = .Rows(afactor_count)("credit")
                        ' Each running balance is held until the next transaction's day (0 days for
                        ' an earlier one of the same day), the last one to the month end.
                        Dim days As Integer = DateDiff("d", .Rows(afactor_count)("doc_date"), If(afactor_count < .Rows.Count - 1, .Rows(afactor_count + 1)("doc_date"), DateSerial(Year(dAge_Enddate), Month(dAge_Enddate) + 1, 1)))

                        ' The running balance is updated before the check below, so a transaction
                        ' that turns it negative drops its own held days.
                        afactor = afactor + (aCredit - aDebit)
                        ' Negative running balances are left out of both the sum and the day count,
                        ' yet they still carry into later balances.
                        If afactor < 0 Then
                            Continue For
                        End If
                        totalThisYear = totalThisYear + afactor * days
                        dayprev_count = dayprev_count + days

                    Next afactor_count

                    ' With no transactions in the month, the opening balance is returned
                    ' unchanged. If no day counts (every running balance negative from the 1st),
                    ' the average is 0.
                    function_amount = If(dayprev_count > 0, totalThisYear / dayprev_count, 0)

                End If
            End With

        Catch ex As Exception
            ' On error the message is shown and whatever amount had been reached, possibly just
            ' the opening balance, is returned.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return function_amount
    End Function


End Class
