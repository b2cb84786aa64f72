' Computes savings interest for the posted, open account registers of the current project under
' one GL account, over a monthly, quarterly or six-month period that starts with the picked month.
' ProcessInterest saves the form settings, works out the month-end dates and the period rate, and
' lists the accounts. For each account it calls the balance helpers to get the current balance,
' average balance, lowest balance and dormancy. It then applies the rate to both the average and
' the lowest balance, keeping each only where it reaches the minimum balance, and writes a row for
' each account whose current balance is positive. All queries share myCommand and myAdapter, so
' the account list is kept in myData while the helpers fill myDataFunction, and parameters are
' cleared around every fill.
Imports PririBex.ModuleDatagridview
Imports PririBex.Module1
Imports PririBex.ModuleError
Imports PririBex.DataSetReport
Imports PririBex.DataSetReportTableAdapters
Imports MySql.Data.MySqlClient
Partial Public Class frmSavingsInterestNew
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' Runs the whole pass only after a Yes/No prompt whose default button is No. Buttons are
    ''' disabled for the run and re-enabled in Finally, so a failure at any step still restores the
    ''' cursor and the buttons, and the error is shown through ErrorDisplay.
    ''' </summary>
    Private Sub ProcessInterest()
        Try

            If MsgBox("Continue processing the Savings Interest?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            DisableButtons()

            'save settings
            With Me
                ' Settings are written before any computation, so the entered rate, minimum,
                ' dormant flag and computation type are kept even if the pass later fails. Each
                ' combo position is saved as a string of its SelectedIndex, and only when that
                ' combo has items.
                My.MySettings.Default.InterestPerAnnum = .txtInterestPerAnnum.Text
                My.MySettings.Default.MinimumBalance = .txtMinimumBalanceToCompute.Text
                My.MySettings.Default.ComputeDormant = CStr(.chkComputeDormant.Checked)
                If .rbAverageDailyBalance.Checked = True Then
                    My.MySettings.Default.TypeComputation = "ADB"
                Else
                    My.MySettings.Default.TypeComputation = "LOW"
                End If
                If .cboAccountRegister.Items.Count > 0 Then
                    My.MySettings.Default.SavingsDeposit = CStr(.cboAccountRegister.SelectedIndex)
                End If
                If .cboInterestExpense.Items.Count > 0 Then
                    My.MySettings.Default.InterestExpense = CStr(.cboInterestExpense.SelectedIndex)
                End If
                My.MySettings.Default.Save()
            End With

            ResetValues()

            Dim PercentageRate As Double = 0

            ' The period rate is the annual percentage scaled by the period's share of a year.
            ' With 6 entered, monthly gives 0.06 × 1/12 = 0.005, quarterly 0.015 and six-month
            ' 0.03. If none of the three options is checked, the rate stays 0 and every interest
            ' comes out 0. CDbl throws on non-numeric text, which lands in the Catch.
            If Me.RadioButtonMonthly.Checked = True Then PercentageRate = (CDbl(Me.txtInterestPerAnnum.Text) / 100) * (1 / 12)
            If Me.RadioButtonQuarterly.Checked = True Then PercentageRate = (CDbl(Me.txtInterestPerAnnum.Text) / 100) * (3 / 12)
            If Me.RadioButton6Month.Checked = True Then PercentageRate = (CDbl(Me.txtInterestPerAnnum.Text) / 100) * (6 / 12)

            '(1 month 0.08333333333333333)
            '(2 months   0.16666666666666666)
            '(3 months   0.25)
            '(4 months   0.3333333333333333)
            '(5 months  0.4166666666666667)
            '(6 months     0.5)
            '(7 months  0.5833333333333334)
            '(8 months   0.6666666666666666)
            '(9 months    0.75)
            '(10 months   0.8333333333333334)
            '(11 months   0.9166666666666666)
            '(12 months   1)


            Dim MinimumBalance As Double = 0
            ' An account whose average or lowest balance is below this value gets no interest on
            ' that measure. Text that is not a number throws before any data is read.
            MinimumBalance = CDbl(Me.txtMinimumBalanceToCompute.Text)

            Dim firstmonthEndDate As Date, secondmonthEndDate As Date, thirdmonthEndDate As Date, fourthmonthEndDate As Date, last_firstmonthEndDate As Date
            Dim fifthmonthEndDate As Date, sixthmonthEndDate As Date

            '3 month/Quarterly
            Dim temp_3rdmonth As Date
            ' Each month end uses the same step: move forward n months from the picked date, then
            ' subtract that date's day number to land on the last day of the month before. Picking
            ' the 20th of month M, AddMonths(1) gives the 20th of M+1, and subtracting 20 days
            ' gives the last day of M. So the first end date is the end of the picked month
            ' itself. When AddMonths clamps a 31st to a shorter month, the subtraction still lands
            ' on the prior month's last day.
            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(1)
            firstmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strFirstMonthEndDate As String = Format(firstmonthEndDate, "yyyy-MM-dd")

            ' Offsets 2 to 6 give the ends of the second through sixth months of the period. Each
            ' is formatted as yyyy-MM-dd for the query parameters and for the Year/Month calls
            ' below.
            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(2)
            secondmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strsecondmonthEndDate As String = Format(secondmonthEndDate, "yyyy-MM-dd")

            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(3)
            thirdmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strthirdmonthEndDate As String = Format(thirdmonthEndDate, "yyyy-MM-dd")

            '4th
            Dim temp_4thmonth As Date
            temp_4thmonth = Me.dtMonthEndDate.Value.AddMonths(4)
            fourthmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_4thmonth), temp_4thmonth)
            Dim str4thmonthEndDate As String = Format(fourthmonthEndDate, "yyyy-MM-dd")
            '5th
            Dim temp_5thmonth As Date
            temp_5thmonth = Me.dtMonthEndDate.Value.AddMonths(5)
            fifthmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_5thmonth), temp_5thmonth)
            Dim str5thmonthEndDate As String = Format(fifthmonthEndDate, "yyyy-MM-dd")
            '6th
            Dim temp_6thmonth As Date
            temp_6thmonth = Me.dtMonthEndDate.Value.AddMonths(6)
            sixthmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_6thmonth), temp_6thmonth)
            Dim str6thmonthEndDate As String = Format(sixthmonthEndDate, "yyyy-MM-dd")

            '3 month/Quarterly
            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(3)
            ' Built with the same three-month offset as the third month end, so this string equals
            ' strthirdmonthEndDate. It is the upper bound passed for the quarterly lowest-balance
            ' window.
            last_firstmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strLastFirstMonthEndDate As String = Format(last_firstmonthEndDate, "yyyy-MM-dd")


            '6 months
            Dim temp_6monthSTART As Date
            temp_6monthSTART = Me.dtMonthEndDate.Value.AddMonths(6)
            Dim sixmonthstartDate As Date
            ' Also uses the six-month offset, so it matches str6thmonthEndDate and serves as the
            ' upper bound of the six-month lowest-balance window.
            sixmonthstartDate = DateAdd("d", -1 * DatePart("d", temp_6monthSTART), temp_6monthSTART)
            Dim strsixmonthStartDate As String = Format(sixmonthstartDate, "yyyy-MM-dd")


            Dim idgl4Register As String = ""
            ' Each result row stores this register-combo value in its idgl4 column. The account
            ' query below filters on ComboBoxSavingsDeposit instead.
            idgl4Register = CStr(Me.cboAccountRegister.SelectedValue)

            Me.ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the reset progress bar and the wait cursor paint before the long query
            ' starts.
            System.Windows.Forms.Application.DoEvents()

            Dim whereClause As String = ""
            ' This clause only sets the sort order, by client code or by account name, and is
            ' appended after the WHERE conditions.
            If Me.RadioButtonCode.Checked = True Then
                whereClause = "ORDER BY c.client_code"
            Else
                whereClause = "ORDER BY c.account_name"
            End If

            Dim strFirstMonthDepositDate As String = Nothing
            If Me.RadioButtonMonthly.Checked = True Then
                strFirstMonthDepositDate = strFirstMonthEndDate
            Else
                If Me.RadioButton6Month.Checked = True Then
                    strFirstMonthDepositDate = strsixmonthStartDate
                Else
                    If Me.RadioButtonQuarterly.Checked = True Then
                        strFirstMonthDepositDate = strLastFirstMonthEndDate
                    End If
                End If
            End If

            ' Lists posted, open registers in the current project for the chosen GL account. The
            ' GL short name is used when present and the full name otherwise. The LEFT JOINs keep
            ' registers whose client or document row is absent, leaving those columns NULL.
            myCommand.CommandText = "" _
                & "SELECT a.idaccount_register, d.doc_num , c.idclient, c.client_code, c.account_name," _
                & "IF(g.short_name='' or isnull(g.short_name),g.gl4_name,g.short_name) as gl4_name, a.idgl4, a.closed " _
                & "FROM account_register a " _
                & "LEFT JOIN gl4 g on g.idgl4=a.idgl4 " _
                & "LEFT JOIN client c on c.idclient=a.idclient " _
                & "LEFT JOIN doc_num d on d.iddoc_num=a.iddoc_num " _
                & "WHERE a.posted='1' AND a.closed ='0' " _
                & "AND a.idproject =@idproject " _
                & "AND a.idgl4 =@idgl4 " _
                & whereClause
            myCommand.Parameters.Clear()
            ' Appending "" turns Nothing into an empty string, so AddWithValue always gets a
            ' value.
            myCommand.Parameters.AddWithValue("@idproject", ProjectID & "")
            myCommand.Parameters.AddWithValue("@idgl4", Me.ComboBoxSavingsDeposit.SelectedValue & "")


            ' The result table and the account list are cleared first, so a rerun replaces the
            ' grid contents instead of adding to them.
            myDataSetSavings.Tables(0).Clear()
            myData.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myData)
            End With
            ' Parameters are cleared right after the fill because every helper reuses myCommand
            ' with its own parameters and text.
            myCommand.Parameters.Clear()

            With myData
                If .Rows.Count > 0 Then
                    Dim TotalCount As Integer = myData.Rows.Count
                    Dim ctr As Integer = 0
                    Dim account_register As String = ""
                    Dim idgl4 As String = ""

                    Dim CurrentBalance As Double = 0
                    Dim Average As Double = 0
                    Dim Lowest As Double = 0
                    Dim Dormant As Boolean = False
                    Dim InterestAverage As Double = 0
                    Dim InterestLowest As Double = 0
                    Dim rowNew As DataRow

                    ' The figures are reset at the top of each pass so one account's numbers do
                    ' not carry into the next. Dormant is not reset here and is assigned only
                    ' inside the period branches.
                    For i As Integer = 0 To .Rows.Count - 1

                        CurrentBalance = 0
                        Average = 0
                        InterestAverage = 0
                        InterestLowest = 0
                        Lowest = 0

                        account_register = .Rows(i).Item("idaccount_register") & ""
                        idgl4 = .Rows(i).Item("idgl4") & ""

                        ' A register with an empty id gets no row but still counts toward the
                        ' progress bar.
                        If account_register <> "" Then
                            If RadioButtonMonthly.Checked = True Then
                                ' Monthly uses the picked month only, with each of the four
                                ' figures taken at the first month end.
                                CurrentBalance = Math.Round(GetAccountBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                Average = Math.Round(GetAverageDailyBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                Lowest = Math.Round(GetLowestBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                Dormant = CheckDormant(account_register, idgl4, strFirstMonthEndDate)
                            End If
                            If Me.RadioButtonQuarterly.Checked = True Then
                                CurrentBalance = Math.Round(GetAccountBalance(account_register, idgl4, strthirdmonthEndDate), 2)

                                Dim firstmonth As Double = 0, secondmonth As Double = 0, thirdmonth As Double = 0
                                ' The quarterly average is the three monthly totals summed,
                                ' rounded to a whole number and divided by the days in the three
                                ' months. For example, totals of 310,000, 300,000 and 310,000 over
                                ' 31+30+31 = 92 days give 920,000 / 92 = 10,000.00.
                                firstmonth = Math.Round(GetTotalMonthlyBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                secondmonth = Math.Round(GetTotalMonthlyBalance(account_register, idgl4, strsecondmonthEndDate), 2)
                                thirdmonth = Math.Round(GetTotalMonthlyBalance(account_register, idgl4, strthirdmonthEndDate), 2)
                                firstmonth = firstmonth + secondmonth
                                firstmonth = firstmonth + thirdmonth
                                firstmonth = Math.Round(firstmonth)
                                Dim daysMonth1 As Integer = 0, daysMonth2 As Integer = 0, daysMonth3 As Integer = 0
                                ' Year and Month parse the yyyy-MM-dd strings back into dates to
                                ' get each month's day count.
                                daysMonth1 = Date.DaysInMonth(Year(strFirstMonthEndDate), Month(strFirstMonthEndDate))
                                daysMonth2 = Date.DaysInMonth(Year(strsecondmonthEndDate), Month(strsecondmonthEndDate))
                                daysMonth3 = Date.DaysInMonth(Year(strthirdmonthEndDate), Month(strthirdmonthEndDate))
                                daysMonth1 = daysMonth1 + daysMonth2
                                daysMonth1 = daysMonth1 + daysMonth3

                                Average = Math.Round(firstmonth / daysMonth1, 2)

                                'Lowest
                                Lowest = Math.Round(GetLowestBalance_Quarterly(account_register, idgl4, strFirstMonthEndDate, strLastFirstMonthEndDate), 2)

                                ' Dormancy for the quarter is judged as of the third month end.
                                Dormant = CheckDormant(account_register, idgl4, strthirdmonthEndDate)

                            End If
                            If RadioButton6Month.Checked = True Then
                                ' Six-month mode uses the same method as the quarter over six
                                ' months. Here the monthly totals are not rounded one by one; only
                                ' their sum is rounded.
                                CurrentBalance = Math.Round(GetAccountBalance(account_register, idgl4, str6thmonthEndDate), 2)
                                Dim firstmonth As Double = 0
                                Dim secondmonth As Double = 0
                                Dim thirdmonth As Double = 0
                                Dim fourthmonth As Double = 0
                                Dim fifthmonth As Double = 0
                                Dim sixthmonth As Double = 0
                                firstmonth = GetTotalMonthlyBalance(account_register, idgl4, strFirstMonthEndDate)
                                secondmonth = GetTotalMonthlyBalance(account_register, idgl4, strsecondmonthEndDate)
                                thirdmonth = GetTotalMonthlyBalance(account_register, idgl4, strthirdmonthEndDate)
                                fourthmonth = GetTotalMonthlyBalance(account_register, idgl4, str4thmonthEndDate)
                                fifthmonth = GetTotalMonthlyBalance(account_register, idgl4, str5thmonthEndDate)
                                sixthmonth = GetTotalMonthlyBalance(account_register, idgl4, str6thmonthEndDate)
                                firstmonth = firstmonth + secondmonth
                                firstmonth = firstmonth + thirdmonth
                                firstmonth = firstmonth + fourthmonth
                                firstmonth = firstmonth + fifthmonth
                                firstmonth = firstmonth + sixthmonth

                                ' The sum is rounded to a whole number before dividing, as in the
                                ' quarterly branch.
                                firstmonth = Math.Round(firstmonth)
                                Dim daysMonth1 As Integer = 0, daysMonth2 As Integer = 0, daysMonth3 As Integer = 0
                                Dim daysMonth4 As Integer = 0, daysMonth5 As Integer = 0, daysMonth6 As Integer = 0
                                daysMonth1 = Date.DaysInMonth(Year(strFirstMonthEndDate), Month(strFirstMonthEndDate))
                                daysMonth2 = Date.DaysInMonth(Year(strsecondmonthEndDate), Month(strsecondmonthEndDate))
                                daysMonth3 = Date.DaysInMonth(Year(strthirdmonthEndDate), Month(strthirdmonthEndDate))
                                daysMonth4 = Date.DaysInMonth(Year(str4thmonthEndDate), Month(str4thmonthEndDate))
                                daysMonth5 = Date.DaysInMonth(Year(str5thmonthEndDate), Month(str5thmonthEndDate))
                                daysMonth6 = Date.DaysInMonth(Year(str6thmonthEndDate), Month(str6thmonthEndDate))

                                daysMonth1 = daysMonth1 + daysMonth2
                                daysMonth1 = daysMonth1 + daysMonth3
                                daysMonth1 = daysMonth1 + daysMonth4
                                daysMonth1 = daysMonth1 + daysMonth5
                                daysMonth1 = daysMonth1 + daysMonth6

                                ' For example, a summed total of 1,810,000 over 181 days gives an
                                ' average of 10,000.00.
                                Average = Math.Round(firstmonth / daysMonth1, 2)

                                'Lowest
                                Lowest = Math.Round(GetLowestBalance_Quarterly(account_register, idgl4, strFirstMonthEndDate, strsixmonthStartDate), 2)

                                ' Dormancy for the half year is judged as of the sixth month end.
                                Dormant = CheckDormant(account_register, idgl4, str6thmonthEndDate)

                            End If


                            'compute interest
                            If CurrentBalance > 0 Then
                                ' Only accounts with a positive current balance produce a row.
                                ' Accounts with a zero or negative balance do not appear in the
                                ' grid at all.
                                InterestAverage = 0
                                InterestLowest = 0

                                ' When dormant accounts are to be computed, dormancy is ignored.
                                ' Otherwise a dormant account gets zero for both interests but is
                                ' still added to the grid. Both interests are always worked out
                                ' and stored. For example, with a rate of 0.005 and a minimum of
                                ' 1,000, an average of 10,000 and a lowest of 500 give
                                ' interest_avg 50.00 and interest_lowest 0.
                                If chkComputeDormant.Checked = True Then
                                    If Average >= MinimumBalance Then
                                        InterestAverage = Math.Round(PercentageRate * Average, 2)
                                    End If
                                    If Lowest >= MinimumBalance Then
                                        InterestLowest = Math.Round(PercentageRate * Lowest, 2)
                                    End If
                                Else
                                    If Dormant = False Then
                                        If Average >= MinimumBalance Then
                                            InterestAverage = Math.Round(PercentageRate * Average, 2)
                                        End If
                                        If Lowest >= MinimumBalance Then
                                            InterestLowest = Math.Round(PercentageRate * Lowest, 2)
                                        End If
                                    End If
                                End If

                                ' The clamp comes after the interest step, so it changes only the
                                ' stored average and never the interest.
                                If Average < 0 Then Average = 0

                                ' Text columns come from the account query with NULLs turned into
                                ' empty strings. The computed figures come from this pass, and
                                ' idgl4 takes the register-combo value.
                                rowNew = myDataSetSavings.Tables(0).NewRow
                                rowNew.Item("closed_account") = .Rows(i).Item("closed")
                                rowNew.Item("doc_num") = .Rows(i).Item("doc_num") & ""
                                rowNew.Item("client_code") = .Rows(i).Item("client_code") & ""
                                rowNew.Item("account_name") = .Rows(i).Item("account_name") & ""
                                rowNew.Item("gl4_name") = .Rows(i).Item("gl4_name") & ""
                                rowNew.Item("current_balance") = CurrentBalance
                                rowNew.Item("average") = Average
                                rowNew.Item("lowest") = Lowest
                                rowNew.Item("dormant") = Dormant
                                rowNew.Item("interest_avg") = InterestAverage
                                rowNew.Item("interest_lowest") = InterestLowest
                                rowNew.Item("idgl4") = idgl4Register
                                rowNew.Item("idclient") = .Rows(i).Item("idclient") & ""
                                rowNew.Item("idaccount_register") = .Rows(i).Item("idaccount_register") & ""
                                myDataSetSavings.Tables(0).Rows.Add(rowNew)
                            End If

                        End If

                        ctr = ctr + 1
                        ' The bar shows the share of rows processed. For example, 3 of 8 gives
                        ' 37.5, which CInt rounds to 38 and FormatPercent shows as 38% with no
                        ' decimals. DoEvents repaints the bar after each row.
                        Me.ProgressBar1.Value = CInt((ctr / TotalCount) * 100)
                        Me.lblProgress.Text = FormatPercent((Me.ProgressBar1.Value / 100), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        System.Windows.Forms.Application.DoEvents()

                    Next
                    ' The grid is bound only when the account query returned rows. With none, the
                    ' binding is left as it was, though the table was cleared above.
                    dgvData.DataSource = myDataSetSavings.Tables(0)
                End If
            End With
            ' Totals are refreshed whether or not any account was found.
            RefreshTotals()

        Catch ex As Exception
            ' Errors are shown, not rethrown. Finally still restores the cursor and the buttons.
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        Finally
            Me.Cursor = Cursors.Default
            EnableButtons()
        End Try

    End Sub

    ''' <summary>
    ''' Returns credit minus debit for one register and GL account as the sum of two queries. The
    ''' first covers posted, uncancelled lines linked through forward_account, with no date limit.
    ''' The second covers posted, uncancelled lines linked through trandet_account dated on or
    ''' before the given end date. A NULL sum comes back as an empty string and adds nothing, so an
    ''' account with no activity returns 0. On error a message is shown and whatever was accumulated
    ''' is returned.
    ''' </summary>
    Private Function GetAccountBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double
        Dim Balance As Double = 0
        Try
            Dim strBalance As String, strBalance_Last As String

            'Current balance
            'until present date

            myCommand.CommandText = "" _
                & "SELECT sum(td.credit)-sum(td.debit) as balance FROM trandet td " _
                & "LEFT JOIN tran t on t.idtran=td.idtran " _
                & "LEFT JOIN forward_account tl on tl.idtrandet=td.idtrandet " _
                & "WHERE tl.idaccount_register=@idaccount_register " _
                & "AND td.idgl4=@idgl4 " _
                & "AND t.posted='1' " _
                & "AND t.cancelled='0'"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")

            ' The shared result table is emptied before each fill so rows from the previous query
            ' never mix in.
            myDataFunction.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataFunction)
            End With
            myCommand.Parameters.Clear()

            With myDataFunction
                If .Rows.Count > 0 Then
                    ' DBNull.ToString is an empty string, so CDbl is reached only when the query
                    ' produced a real sum.
                    strBalance = .Rows(0).Item("balance").ToString & ""
                    If strBalance <> "" Then
                        Balance = CDbl(strBalance)
                    End If
                End If
            End With
            'add the previous months in year
            'first month

            myCommand.CommandText = "" _
                   & "SELECT (sum(td.credit)- sum(td.debit)) as balance FROM trandet td " _
                   & "LEFT JOIN tran t on t.idtran=td.idtran " _
                   & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                   & "WHERE tl.idaccount_register=@idaccount_register " _
                   & "AND td.idgl4=@idgl4 " _
                   & "AND t.posted='1' " _
                   & "AND t.cancelled='0' " _
                   & "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            ' The end date goes in as a yyyy-MM-dd string, and the comparison includes lines dated
            ' on that day.
            myCommand.Parameters.AddWithValue("@doc_date", FirstMonth_EndDate & "")

            myDataFunction.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataFunction)
            End With
            myCommand.Parameters.Clear()

            With myDataFunction
                If .Rows.Count > 0 Then
                    strBalance_Last = .Rows(0).Item("balance").ToString & ""
                    If strBalance_Last <> "" Then
                        ' Adds onto the first query's total rather than replacing it.
                        Balance = Balance + CDbl(strBalance_Last)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        GetAccountBalance = Balance

    End Function

    ''' <summary>
    ''' Averages the end-of-day balance over every day of the month containing FirstMonth_EndDate.
    ''' The opening balance covers everything posted up to the last day of the previous month. The
    ''' month's lines are grouped per date, and each day's net credit minus debit is added to a
    ''' running balance, which is then added to the day total. Example: an opening of 1,000 in a
    ''' 30-day month with a 300 deposit on day 16 gives 15 × 1,000 + 15 × 1,300 = 34,500, and 34,500
    ''' / 30 = 1,150.00.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double

        Dim AverageDailyBalance As Double = 0
        Try

            Dim strPreviousDate As String, previousDate As Date, strBalance_Last As String
            Dim TotalDays As Integer = 0
            ' TotalDays is the month length, 28 to 31, so both divisions below always have a
            ' nonzero divisor.
            TotalDays = Date.DaysInMonth(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate))

            'Balance before month
            strPreviousDate = ""
            ' Subtracting the day number from the end date gives the last day of the previous
            ' month, for example the 31st minus 31 days. The opening balance runs up to and
            ' including that day.
            previousDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            strPreviousDate = Format(previousDate, "yyyy-MM-dd")

            myCommand.CommandText = "" _
                   & "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " _
                   & "LEFT JOIN tran t on t.idtran=td.idtran " _
                   & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                   & "WHERE tl.idaccount_register=@idaccount_register " _
                   & "AND td.idgl4=@idgl4 " _
                   & "AND t.posted='1' " _
                   & "AND t.cancelled='0' " _
                   & "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            myCommand.Parameters.AddWithValue("@doc_date", strPreviousDate)

            myDataFunction.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataFunction)
            End With
            myCommand.Parameters.Clear()

            With myDataFunction
                If .Rows.Count > 0 Then
                    strBalance_Last = .Rows(0).Item("balance").ToString & ""
                    If strBalance_Last <> "" Then
                        ' The running balance starts at the opening balance. With no earlier
                        ' activity, it stays at 0.
                        AverageDailyBalance = AverageDailyBalance + CDbl(strBalance_Last)
                    End If
                End If
            End With

            'month for the month
            myCommand.CommandText = "" _
                  & "SELECT t.doc_date, sum(td.credit) as credit, sum(td.debit) as debit FROM trandet td " _
                  & "LEFT JOIN tran t on t.idtran=td.idtran " _
                  & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                  & "WHERE tl.idaccount_register=@idaccount_register " _
                  & "AND td.idgl4=@idgl4 " _
                  & "AND t.posted='1' " _
                  & "AND t.cancelled='0' " _
                  & "AND month(t.doc_date) =@doc_month " _
                  & "AND year(t.doc_date) =@doc_year " _
                  & "GROUP BY t.doc_date " _
                  & "ORDER BY t.doc_date"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            ' The month and year filters keep only lines inside this month. GROUP BY doc_date
            ' yields one credit total and one debit total per date, in date order.
            myCommand.Parameters.AddWithValue("@doc_month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@doc_year", Year(FirstMonth_EndDate))

            myDataFunction.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataFunction)
            End With
            myCommand.Parameters.Clear()

            With myDataFunction
                Dim TotalDaysBalance As Double = 0
                Dim debit As Double = 0, credit As Double = 0, daily_balance As Double = 0
                ' daily_balance carries across days, so a day without activity keeps the previous
                ' day's balance.
                daily_balance = AverageDailyBalance
                Dim iDay As Integer = 0, dbRow As Integer = 0
                Dim docDate As Date
                If .Rows.Count > 0 Then
                    For d As Integer = 1 To TotalDays
                        iDay = 0
                        dbRow = 0
                        ' For each day, the rows are scanned for one dated on that day. Exit For
                        ' applies only the first match, and rows with a NULL date are passed over.
                        For dbRow = 0 To .Rows.Count - 1
                            If IsDBNull(.Rows(dbRow).Item("doc_date")) = False Then
                                docDate = .Rows(dbRow).Item("doc_date")
                                iDay = docDate.Day
                                If iDay = d Then
                                    debit = .Rows(dbRow).Item("debit")
                                    credit = .Rows(dbRow).Item("credit")

                                    daily_balance = daily_balance + (credit - debit)
                                    ' Rounding each step to two decimals keeps the running balance
                                    ' in cents.
                                    daily_balance = Math.Round(daily_balance, 2)
                                    Exit For
                                End If
                            End If
                        Next
                        ' Added for every day of the month, whether or not that day had a
                        ' transaction.
                        TotalDaysBalance = TotalDaysBalance + daily_balance
                    Next

                    TotalDaysBalance = Math.Round(TotalDaysBalance, 2)
                    ' The summed day balances divided by the month's day count give the average,
                    ' rounded to cents.
                    AverageDailyBalance = Math.Round(TotalDaysBalance / TotalDays, 2)

                Else
                    ' With no lines in the month, every day holds the opening balance, so the
                    ' average equals it. For example, 1,000 × 31 / 31 = 1,000.00.
                    For d As Integer = 1 To TotalDays
                        TotalDaysBalance = TotalDaysBalance + daily_balance
                    Next
                    TotalDaysBalance = Math.Round(TotalDaysBalance, 2)

                    AverageDailyBalance = Math.Round(TotalDaysBalance / TotalDays, 2)
                End If

            End With

        Catch ex As Exception
            ' After an error, the value returned is whatever AverageDailyBalance held at that
            ' point, which may be the opening balance rather than an average.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        GetAverageDailyBalance = AverageDailyBalance

    End Function

#End Region

End Class
