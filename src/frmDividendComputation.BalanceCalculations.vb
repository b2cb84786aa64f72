' Prices a dividend run: each account returned by the proc_dividend stored procedure gets an
' average of its month-end balances over the chosen number of months, and each average times one
' shared factor gives its dividend. The factor is the allocated income divided by the total of all
' averages, so every average must be known before any dividend is set; the run therefore makes two
' passes over the dividend table. The old details are deleted, the new rows are saved and the
' header is updated under one transaction on PririBex.myConn. Balances are posted credits minus
' posted debits up to a date, and other helpers give a month's average daily balance or its lowest
' balance. myCommand, myAdapter and myDataFunction are shared by these helpers, which clear them
' before each use, so their calls must not interleave.
Imports MySql.Data.MySqlClient
Partial Public Class frmDividendComputation
    Inherits System.Windows.Forms.Form

    Private Sub Process_Dividend_ORG()
        ' A run is never recomputed once it is marked posted, nor when IDTran is 0.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If Me.IDTran = 0 Then Exit Sub
        Dim mycommand As New MySqlCommand
        Dim trans As MySqlTransaction = Nothing
        Try
            Dim iJ As Integer

            ' These controls are disabled before the confirmation. Declining exits from inside the
            ' Try, so the Finally block still runs and restores the buttons and posting.
            Call Disable_Parameters()
            Call Disable_Posting()

            Dim iBalance_Month As Integer
            Dim dividend_sum As Double = 0
            Dim idgl4 As String
            Dim dTotalIncome As Double = 0
            Dim dDivFactor As Decimal = 0
            Dim date_today As Date
            If MsgBox("Continue processing the dividend?", vbYesNo + vbDefaultButton2, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The start time comes from the server, the same clock used for the duration at the
            ' end.
            date_today = PririBex.GetServerDate

            Call DisableButtons()
            ' Details saved for this dividend are deleted first, so a rerun replaces the earlier
            ' results instead of adding to them. The delete is committed with the saves at the
            ' end, so a run that fails keeps the earlier details.
            Dim iddividend As String = myDataSetTran.Tables(0).Rows(0).Item("iddividend")
            ' trans stays Nothing until this point, so the Finally block disposes it only when a
            ' transaction was actually begun.
            trans = PririBex.myConn.BeginTransaction()
            Call Delete_Dividend_Details(iddividend)

            If myDataSetDividend.Tables(0).Rows.Count > 0 Then
                myDataSetDividend.Tables(0).Rows.Clear()
            End If
            idgl4 = ""
            idgl4 = cboAccountRegister.SelectedValue
            ' The factor display is reset first, so a run that finds no qualifying account, or a
            ' zero total, leaves 0 showing.
            Me.TextBoxDividendFactor.Text = "0"

            Dim dMonthEndBalance As Double = 0
            Dim sDate_from As String = Format(Me.dtMonthEndDate.Value, "yyyy-MM-dd")

            Me.ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            'get the end age
            Dim asAge(12) As String
            Dim sAge(12) As String
            ' Month 1 ends on the last day of the chosen date's own month, and month k ends k−1
            ' months later. A mid-month date still uses its month's last day, because
            ' LastDayOfMonth moves every shifted date to its month end.
            asAge(1) = Format(PririBex.LastDayOfMonth(dtMonthEndDate.Value), "yyyy-MM-dd")
            sAge(1) = dtMonthEndDate.Value.ToString("MMM").ToUpper
            For iJ = 2 To 12
                asAge(iJ) = Format(PririBex.LastDayOfMonth(dtMonthEndDate.Value.AddMonths(iJ - 1)), "yyyy-MM-dd")
                sAge(iJ) = dtMonthEndDate.Value.AddMonths(iJ - 1).ToString("MMM").ToUpper
            Next

            ' All twelve headers are set whatever the month count, so unused columns still show
            ' month names.
            dgvData.Columns("mon1").HeaderText = sAge(1)
            dgvData.Columns("mon2").HeaderText = sAge(2)
            dgvData.Columns("mon3").HeaderText = sAge(3)
            dgvData.Columns("mon4").HeaderText = sAge(4)
            dgvData.Columns("mon5").HeaderText = sAge(5)
            dgvData.Columns("mon6").HeaderText = sAge(6)
            dgvData.Columns("mon7").HeaderText = sAge(7)
            dgvData.Columns("mon8").HeaderText = sAge(8)
            dgvData.Columns("mon9").HeaderText = sAge(9)
            dgvData.Columns("mon10").HeaderText = sAge(10)
            dgvData.Columns("mon11").HeaderText = sAge(11)
            dgvData.Columns("mon12").HeaderText = sAge(12)

            Dim sSortBy As String = ""
            ' The ORDER BY clause is passed to proc_dividend as text, and the row order it sets is
            ' the order in which dividend rows are added.
            If RadioButtonCode.Checked = True Then
                sSortBy = "ORDER BY c.client_code"
            Else
                sSortBy = "ORDER BY c.account_name"
            End If

            myDataSetDividend.Tables(0).Rows.Clear()
            myData.Clear()
            Me.lblProgress1.Text = ""

            mycommand.Connection = PririBex.myConn
            mycommand.CommandText = "proc_dividend"
            mycommand.CommandType = CommandType.StoredProcedure
            mycommand.Parameters.AddWithValue("@PROJECT", PririBex.ProjectID)
            mycommand.Parameters("@PROJECT").Direction = ParameterDirection.Input
            mycommand.Parameters.AddWithValue("@IDGL4", idgl4)
            mycommand.Parameters("@IDGL4").Direction = ParameterDirection.Input
            mycommand.Parameters.AddWithValue("@SORT_BY", sSortBy)
            mycommand.Parameters("@SORT_BY").Direction = ParameterDirection.Input

            myAdapter.SelectCommand = mycommand
            myAdapter.Fill(myData)

            With myData
                If .Rows.Count > 0 Then
                    Me.lblProgress1.Text = "Processing average share..."
                    Application.DoEvents()
                    Dim iCount As Integer = .Rows.Count
                    Dim i As Integer = 0
                    Dim idaccount_register, idclient, idgl4_1 As String

                    idclient = "" : idaccount_register = "" : idgl4_1 = ""
                    Dim dAverage As Double = 0
                    Dim dBalanceMonth(12) As Double
                    ' The month count indexes both 1-based arrays, so it has to stay between 0 and
                    ' 12. At 0 no balance is read, no account qualifies and the factor stays 0.
                    iBalance_Month = CInt(Me.NumericUpDownNumberMonths.Value)

                    For iJ = 0 To .Rows.Count - 1
                        dAverage = 0
                        idclient = .Rows(iJ).Item("idclient") & ""
                        idaccount_register = .Rows(iJ).Item("idaccount_register") & ""
                        idgl4_1 = .Rows(iJ).Item("idgl4") & ""
                        Array.Clear(dBalanceMonth, 0, 12)
                        Dim bitem As Boolean = False

                        For iK = 1 To iBalance_Month
                            ' Each balance is rounded to cents before averaging.
                            ' GetAccountBalance_Proc rethrows its errors, so one failed lookup
                            ' ends the whole run in the Catch, and the uncommitted transaction is
                            ' rolled back.
                            dBalanceMonth(iK) = Math.Round(GetAccountBalance_Proc(idaccount_register, idgl4_1, asAge(iK)), 2)
                            If dBalanceMonth(iK) > 0 Then
                                bitem = True
                            End If
                        Next

                        ' An account is kept only if at least one month-end balance is above zero,
                        ' but zero and negative months still count in its average. Example: 300,
                        ' −100 and 400 over three months give 600 / 3 = 200.
                        If bitem = True Then
                            Dim dSumAmount As Double = 0
                            dSumAmount = 0
                            'get the average
                            For iK = 1 To iBalance_Month
                                dSumAmount = dSumAmount + dBalanceMonth(iK)
                            Next
                            dAverage = Math.Round(dSumAmount / iBalance_Month, 2)
                            'add into dividend
                            dTotalIncome = dTotalIncome + dAverage

                            Dim bClosed As Boolean = False
                            'check if client_code is closed
                            If Check_Client_Closed(idclient) = True Then
                                bClosed = True
                            End If

                            'add the record to dividend account
                            Dim drow As DataRow
                            ' Rows start with dividend 0. The second pass fills it in, because the
                            ' factor depends on the total of every account's average.
                            drow = myDataSetDividend.Tables(0).NewRow
                            drow("iddividend") = Me.IDTran
                            drow("idgl4") = .Rows(iJ).Item("idgl4") & ""
                            drow("idclient") = .Rows(iJ).Item("idclient") & ""
                            drow("idaccount_register") = .Rows(iJ).Item("idaccount_register") & ""
                            drow("excluded") = False
                            drow("closed") = bClosed
                            drow("dlq") = False
                            drow("dividend") = 0
                            drow("patref") = 0
                            drow("average") = dAverage
                            drow("doc_num") = .Rows(iJ).Item("reference") & ""

                            drow("client_code") = .Rows(iJ).Item("client_code") & ""
                            drow("account_name") = .Rows(iJ).Item("account_name") & ""
                            drow("short_name") = .Rows(iJ).Item("short_name") & ""
                            drow("mon1") = dBalanceMonth(1)
                            drow("mon2") = dBalanceMonth(2)
                            drow("mon3") = dBalanceMonth(3)
                            drow("mon4") = dBalanceMonth(4)
                            drow("mon5") = dBalanceMonth(5)
                            drow("mon6") = dBalanceMonth(6)
                            drow("mon7") = dBalanceMonth(7)
                            drow("mon8") = dBalanceMonth(8)
                            drow("mon9") = dBalanceMonth(9)
                            drow("mon10") = dBalanceMonth(10)
                            drow("mon11") = dBalanceMonth(11)
                            drow("mon12") = dBalanceMonth(12)

                            Call myDataSetDividend.Tables(0).Rows.Add(drow)
                        End If
                        i = i + 1
                        ' Assigning the Double percentage to the integer progress value rounds it.
                        ' The loop counter reaches iCount on the last row, giving 100.
                        Me.ProgressBar1.Value = (i / iCount) * 100
                        lblProgress.Text = FormatPercent(CDbl(ProgressBar1.Value / 100), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        Application.DoEvents()
                    Next

                    'get the dividend factor
                    Dim dFactor As Double = Math.Round(CDbl(Me.TextBoxAllocatedIncome.Text), 2)
                    ' Example: an allocated income of 5,000.00 over averages totalling 250,000.00
                    ' gives a factor of 0.02. With a zero total the factor stays 0, and every
                    ' dividend becomes 0.
                    If dTotalIncome <> 0 Then dDivFactor = CDec(Math.Round((dFactor / dTotalIncome), 8))
                    Me.TextBoxDividendFactor.Text = CStr(dDivFactor)
                End If
            End With

            With myDataSetDividend.Tables(0)
                If .Rows.Count > 0 Then
                    Me.lblProgress1.Text = "Processing dividends..."
                    Application.DoEvents()
                    Dim iCount As Integer = 0
                    Dim i As Integer = .Rows.Count
                    Dim dd, dSum As Double

                    dSum = 0
                    For iJ = 0 To .Rows.Count - 1
                        dd = Math.Round(.Rows(iJ).Item("average"), 2)
                        ' Each dividend is the rounded average times the factor, rounded to cents:
                        ' 1,234.56 × 0.02 = 24.6912 becomes 24.69. Because each row is rounded on
                        ' its own, the dividends can add up to a few cents more or less than the
                        ' allocated income.
                        dividend_sum = Math.Round((CDbl(dd * dDivFactor)), 2)
                        .Rows(iJ).Item("dividend") = dividend_sum
                        'sum
                        dSum = dSum + dividend_sum
                        iCount = iCount + 1
                        Me.ProgressBar1.Value = (iCount / i) * 100
                        lblProgress.Text = FormatPercent(CDbl(ProgressBar1.Value / 100), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        Application.DoEvents()
                    Next
                End If
            End With


            Me.lblProgress1.Text = "Saving dividends..."
            Application.DoEvents()

            ' Validate and EndEdit push any pending edits into the data rows before the adapters
            ' write them.
            Me.Validate()
            Me.myBindingSourceDividend.EndEdit()
            Me.myAdapterDividend.Update(CType(myDataSetDividend.Tables(0), DataTable))

            Me.myBindingSourceTran.EndEdit()
            Me.myAdapterTran.Update(CType(myDataSetTran.Tables(0), DataTable))
            ' The commit comes only after both updates succeed. An exception in either update
            ' skips it.
            trans.Commit()
            Dim date_now As Date
            Dim tspan As TimeSpan
            date_now = PririBex.GetServerDate
            tspan = date_now - date_today
            ' Both ends of the duration are server times, so the local clock plays no part.
            Me.lblProgress1.Text = "Duration =" & tspan.ToString()
            Call RefreshTotals()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            If trans IsNot Nothing Then trans.Dispose()
            mycommand.Dispose()
            Me.Cursor = Cursors.Default
            Call EnableButtons()
            ' Whatever the outcome, the form is left with parameters disabled and posting enabled.
            Call Disable_Parameters()
            Call Enable_Posting()
        End Try
    End Sub

    ''' <summary>
    ''' Returns posted credits minus posted debits for one register and level-4 account up to the
    ''' end date, inclusive. The WHERE tests columns of both joined tables, so detail lines without
    ''' a match drop out, just as with inner joins. Any error is shown as a message and the function
    ''' returns 0.
    ''' </summary>
    Private Function GetAccountBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal dAge_Enddate As Object) As Double
        GetAccountBalance = 0
        Dim mycommand As New MySqlCommand
        Try
            mycommand.Connection = PririBex.myConn
            mycommand.CommandText = "SELECT (sum(td.credit)- sum(td.debit)) as balance FROM trandet td " & _
                      "LEFT JOIN tran t on t.idtran=td.idtran " & _
                      "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                      "WHERE tl.idaccount_register=@idaccount_register " & _
                      "AND td.idgl4=@idgl4 " & _
                      "AND t.posted='1' " & _
                      "AND t.doc_date <= @dEnddate "
            mycommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            mycommand.Parameters.AddWithValue("@idgl4", idgl4)
            mycommand.Parameters.AddWithValue("@dEnddate", dAge_Enddate)

            ' myDataFunction is shared with the other balance helpers, and clearing it stops an
            ' earlier result from being read.
            myDataFunction.Clear()

            myAdapterFunction.SelectCommand = mycommand
            myAdapterFunction.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim sAmount As String = .Rows(0).Item("balance").ToString & ""
                    ' SUM over no lines gives NULL, which becomes an empty string here, so an
                    ' account with no posted lines has a balance of 0.
                    If sAmount <> "" Then
                        GetAccountBalance = GetAccountBalance + CDbl(sAmount)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        Finally
            mycommand.Dispose()
        End Try
    End Function

    Private Function GetAccountBalance_Proc(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal dAge_Enddate As Object) As Double
        GetAccountBalance_Proc = 0
        Try
            myCommandAccountBalance.Parameters("@idaccount_register").Value = idaccount_register
            myCommandAccountBalance.Parameters("@idgl4").Value = idgl4
            myCommandAccountBalance.Parameters("@dEnddate").Value = dAge_Enddate

            myCommandAccountBalance.ExecuteNonQuery()
            ' A NULL output, such as for an account with no lines, leaves the result at 0.
            If IsDBNull(myCommandAccountBalance.Parameters("@account_balance").Value) = False Then
                GetAccountBalance_Proc = CDbl(myCommandAccountBalance.Parameters("@account_balance").Value)
            End If
        Catch ex As Exception
            ' Unlike the other helpers, this one passes errors up to the caller, which is what
            ' lets the main loop abort the run and roll it back.
            Throw
        End Try
    End Function

    Private Function Check_Client_Closed(ByVal idclient As Object) As Boolean
        Check_Client_Closed = False
        Try
            myCommandClientClosed.Parameters("@idclient").Value = idclient
            myCommandClientClosed.ExecuteNonQuery()
            If IsDBNull(myCommandClientClosed.Parameters("@client_closed").Value) = False Then
                Check_Client_Closed = CBool(myCommandClientClosed.Parameters("@client_closed").Value)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' This is the average daily balance over the month of dAge_Enddate, starting from the
    ''' previous month-end balance. With no transactions in that month it returns the opening
    ''' balance.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal dAge_Enddate As Object, ByVal cur_row As Object) As Double
        GetAverageDailyBalance = 0
        Try
            Dim i As Integer = 0
            Dim sDate_Cutdate As String = ""
            ' Subtracting the day number steps back to the last day of the previous month. For
            ' example, the 15th minus 15 days gives the prior month end, and the balance on that
            ' date becomes the opening balance.
            Dim dCutdate As Date = DateAdd("d", -1 * DatePart("d", (dAge_Enddate)), dAge_Enddate)
            sDate_Cutdate = Format(dCutdate, "yyyy-MM-dd")
            Dim sAmount As String = ""
            'check first the cut balance by month
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= '" & sDate_Cutdate & "' "

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    sAmount = .Rows(0).Item("balance").ToString & ""
                    If sAmount <> "" Then
                        GetAverageDailyBalance = GetAverageDailyBalance + CDbl(sAmount)
                    End If
                End If
            End With

            ' A zero or negative opening balance returns 0 at once, even if the month brings
            ' deposits later.
            If GetAverageDailyBalance <= 0 Then
                GetAverageDailyBalance = 0
                Exit Function
            End If
            'get the balance per transaction per day
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit FROM trandet td " & _
                      "LEFT JOIN tran t on t.idtran=td.idtran " & _
                      "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                      "WHERE tl.idaccount_register=@idaccount_register " & _
                      "AND td.idgl4=@idgl4 " & _
                      "AND t.posted='1' " & _
                      "AND month(t.doc_date) ='" & Month(CDate(dAge_Enddate)) & "' " & _
                      "AND year(t.doc_date) ='" & Year(CDate(dAge_Enddate)) & "' " & _
                      "ORDER BY t.doc_date, t.last_update "


            ' Only lines in the end date's month and year are read. Ordering by date and then
            ' last_update gives the sequence in which the running balance is built.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim dDebit, dCredit, dBalance As Double
                    Dim dAverage As Double
                    Dim iDays As Integer = 0
                    dDebit = 0
                    dCredit = 0
                    dBalance = GetAverageDailyBalance
                    ' The opening balance is held from the 1st of the month to the day before the
                    ' first line.
                    iDays = DateDiff("d", dCutdate, .Rows(0).Item("doc_date")) - 1
                    dAverage = dBalance * iDays

                    For i = 0 To .Rows.Count - 1
                        dDebit = CDbl(.Rows(i).Item("debit"))
                        dCredit = CDbl(.Rows(i).Item("credit"))
                        ' The last line is held until the first of the next month. DateSerial
                        ' turns month 13 into January of the following year, so December works.
                        Dim days As Integer = DateDiff("d", .Rows(i).Item("doc_date"), If(i < .Rows.Count - 1, .Rows(i + 1).Item("doc_date"), DateSerial(Year(dAge_Enddate), Month(dAge_Enddate) + 1, 1)))
                        dBalance = dBalance + (dCredit - dDebit)
                        ' Days on which the running balance is negative are left out of both the
                        ' weighted sum and the day count. The result is therefore an average over
                        ' the days with a non-negative balance only.
                        If dBalance >= 0 Then
                            dAverage = dAverage + dBalance * days
                            iDays = iDays + days
                        Else
                            Continue For
                        End If
                    Next
                    ' The result is the average per calendar day: each running balance counts for
                    ' the days it is held, until the next line's day (0 days for an earlier line of
                    ' the same day), the last one to the month end. Example: opening 1,000 and
                    ' +500 on the 31st of a 31-day month give (1,000 x 30 + 1,500) / 31 = 1,016.13.
                    GetAverageDailyBalance = If(iDays > 0, dAverage / iDays, 0)
                End If
            End With
        Catch ex As Exception
            ' On an error the message is shown and the function returns whatever value it held,
            ' which may be just the opening balance.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Gives the month's lowest running balance that is not negative, starting from the opening
    ''' balance at the previous month end. Without any lines in the month, the opening balance is
    ''' returned.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal dAge_Enddate As Object) As Double
        GetLowestBalance = 0
        Try
            Dim dBalance_Lowest As Double = 0
            Dim dLowest_Average As Double = 0

            Dim sDate_Cutdate As String = ""
            Dim dCutdate As Date = DateAdd("d", -1 * DatePart("d", (dAge_Enddate)), dAge_Enddate)
            sDate_Cutdate = Format(dCutdate, "yyyy-MM-dd")
            Dim sAmount As String
            'check first the cut balance by month
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
                      "LEFT JOIN tran t on t.idtran=td.idtran " & _
                      "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                      "WHERE tl.idaccount_register=@idaccount_register " & _
                      "AND td.idgl4=@idgl4 " & _
                      "AND t.posted='1' " & _
                      "AND t.doc_date <= '" & sDate_Cutdate & "' "

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    sAmount = .Rows(0).Item("balance").ToString & ""
                    If sAmount <> "" Then
                        GetLowestBalance = GetLowestBalance + CDbl(sAmount)
                    End If
                End If
            End With

            ' As in GetAverageDailyBalance, a zero or negative opening balance returns 0 without
            ' reading the month's lines.
            If GetLowestBalance <= 0 Then
                GetLowestBalance = 0
                Exit Function
            End If

            dLowest_Average = GetLowestBalance
            dBalance_Lowest = GetLowestBalance
            'get the lowest balance per transaction per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
                      "LEFT JOIN tran t on t.idtran=td.idtran " & _
                      "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
                      "WHERE tl.idaccount_register=@idaccount_register " & _
                      "AND td.idgl4=@idgl4 " & _
                      "AND t.posted='1' " & _
                      "AND month(t.doc_date) ='" & Month(CDate(dAge_Enddate)) & "' " & _
                      "AND year(t.doc_date) ='" & Year(CDate(dAge_Enddate)) & "' " & _
                      "ORDER BY t.doc_date, t.last_update "


            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim dDebit, dCredit As Double
                    Dim i As Integer = 0
                    Dim bItem As Boolean = True
                    dDebit = 0
                    dCredit = 0

                    ' Example: an opening balance of 1,000 with lines of −300, +200 and −1,200
                    ' runs 700, 900, −300. The negative one is skipped, so the result is 700.
                    For i = 0 To .Rows.Count - 1
                        dDebit = CDbl(.Rows(i).Item("debit").ToString)
                        dCredit = CDbl(.Rows(i).Item("credit").ToString)
                        ' The running balance keeps adding up even while it is negative, so a
                        ' later recovery to a positive balance is still compared.
                        dBalance_Lowest = dBalance_Lowest + dCredit - dDebit

                        ' Both branches make the same test, so the first line is treated like the
                        ' others.
                        If bItem = True Then
                            If dBalance_Lowest < 0 Then
                                Continue For
                            End If

                            If dLowest_Average > dBalance_Lowest Then
                                dLowest_Average = dBalance_Lowest
                            End If
                            bItem = False
                        Else
                            If dBalance_Lowest < 0 Then
                                Continue For
                            End If

                            If dLowest_Average > dBalance_Lowest Then
                                dLowest_Average = dBalance_Lowest
                            End If
                        End If

                    Next
                    ' If every running balance was negative, dLowest_Average still holds the
                    ' opening balance.
                    GetLowestBalance = dLowest_Average
                End If
            End With

        Catch ex As Exception
            ' The error is shown and the value assigned so far is returned.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Function
End Class
