' Computes balance figures for one account register and idgl4 from posted transaction lines in
' MySQL: an average daily balance and a lowest balance, for a single month or for a run of months,
' plus a check for a month with no posted lines. Each balance method first sums credits minus
' debits of every posted line dated on or before the last day of the month before the period,
' giving an opening balance. It returns 0 at once when that opening is zero or negative. Otherwise
' it walks the period's lines in doc_date and last_update order, keeping a running balance. Every
' query goes through the form's shared myCommand, myAdapter and myDataFunction, which each method
' re-points, clears and refills, so these calls must run one at a time. Errors are shown in a
' message box and are not raised to the caller.
Imports MySql.Data.MySqlClient
Partial Public Class frmAdjustmentGenerator3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameters have no declared type, so they arrive as Object. FirstMonth_EndDate can be
    ''' any day of the target month, because only its month, its year and its day-of-month are read.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double

        GetAverageDailyBalance = 0

        Dim ctr As Integer
        Dim firstmonth_begDate As Date
        Dim firstmonth_BegDate_X As String

        Dim drMyAdap As DataTable
        Dim runningBal_Str As String
        Dim sumAvgTmp As Double
        Dim i As Integer
        Try
            ctr = 0
            firstmonth_BegDate_X = ""
            ' Subtracting the day of the month steps back to the last day of the previous month.
            ' For example, the 20th minus 20 days is the last day of the month before. Its
            ' yyyy-MM-dd text feeds @begdate.
            firstmonth_begDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            firstmonth_BegDate_X = Format(firstmonth_begDate, "yyyy-MM-dd")

            ' With no GROUP BY, SUM returns exactly one row even when nothing matches, and then
            ' balance is NULL.
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND t.doc_date <= @begdate "
            ' myCommand is shared by every query in the form, so the previous query's parameters
            ' are removed before this query's are added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@begdate", firstmonth_BegDate_X)

            ' myDataFunction is shared too; clearing its rows first keeps the previous query's
            ' rows out of this result. drMyAdap is only another reference to that same table.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                ' A NULL sum turns into empty text here, so the opening balance stays 0 instead of
                ' CDbl failing.
                runningBal_Str = drMyAdap.Rows(0)("balance").ToString & ""
                If runningBal_Str <> "" Then
                    GetAverageDailyBalance += CDbl(runningBal_Str)
                End If
            End If
            drMyAdap = Nothing

            ' A zero or negative opening ends the method with 0 before the month's lines are read.
            ' A positive opening with no lines in the month is returned unchanged as the average.
            If GetAverageDailyBalance <= 0 Then GetAverageDailyBalance = 0 : Exit Function

            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND month(t.doc_date) =@month " +
                               "AND year(t.doc_date) =@year " +
                               "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Only the month and year filter the lines, so every posted line in that calendar
            ' month is included, whatever day FirstMonth_EndDate is.
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                Dim debit, credit As Double
                Dim runningBal_X As Double
                debit = 0
                credit = 0
                runningBal_X = GetAverageDailyBalance
                ' The opening balance is held from the 1st of the month to the day before the
                ' first entry.
                ctr = DateDiff("d", firstmonth_begDate, drMyAdap.Rows(0)("doc_date")) - 1
                ' Example: the previous month ends on the 31st and the first entry is on the 10th.
                ' DateDiff gives 10, minus 1 is 9 days, so an opening of 1000 adds 9000. A first
                ' entry on the 1st gives 0 days.
                sumAvgTmp = runningBal_X * ctr
                For i = 0 To drMyAdap.Rows.Count - 1
                    debit = drMyAdap.Rows(i)("debit")
                    credit = drMyAdap.Rows(i)("credit")
                    ' DateSerial rolls month 13 into January of the next year, so the last entry
                    ' of a December period is held until the following January 1st.
                    Dim days As Integer = DateDiff("d", drMyAdap.Rows(i)("doc_date"), If(i < drMyAdap.Rows.Count - 1, drMyAdap.Rows(i + 1)("doc_date"), DateSerial(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate) + 1, 1)))
                    runningBal_X += credit - debit
                    ' Only non-negative running balances are summed and counted, each for the days
                    ' it is held: until the next entry's day (0 days for an earlier entry of the same
                    ' day), the last one to the month end. The average is per calendar day. For
                    ' example, opening 1000 with +500 on the 31st of a 31-day month gives
                    ' (1000 x 30 + 1500) / 31 = 1016.13.
                    If runningBal_X >= 0 Then
                        sumAvgTmp += runningBal_X * days
                        ctr += days
                    End If
                Next
                ' Opening days are counted unconditionally, but days with a negative balance are
                ' not. Example in a 31-day month: opening 1000, then -1500 on the 10th gives 9000
                ' over 9 days, and the 22 negative days are skipped, so the result is 1000. ctr is
                ' 0 only when no day is counted, and then the result is 0 instead of a division by
                ' zero.
                GetAverageDailyBalance = If(ctr > 0, sumAvgTmp / ctr, 0)
            End If
            drMyAdap = Nothing

        Catch ex As Exception
            ' After an error the function returns the value it held at that moment, for example
            ' the opening balance if the month query fails.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function

    ''' <summary>
    ''' Returns the smallest non-negative running balance reached in the month of
    ''' FirstMonth_EndDate, starting from the same opening balance as the average. How many days a
    ''' balance is held plays no part.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double

        GetLowestBalance = 0
        Dim runningBal As Double
        Dim firstmonth_begDate As Date
        Dim sumAve As Double
        Dim firstmonth_BegDate_X As String

        Dim drMyAdap As DataTable
        Dim runningBal_Str As String
        Dim i As Integer
        Try
            runningBal = 0
            sumAve = 0
            firstmonth_BegDate_X = ""
            firstmonth_begDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            firstmonth_BegDate_X = Format(firstmonth_begDate, "yyyy-MM-dd")

            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND t.doc_date <= @begdate "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@begdate", firstmonth_BegDate_X)

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                runningBal_Str = drMyAdap.Rows(0)("balance").ToString & ""
                If runningBal_Str <> "" Then
                    GetLowestBalance += CDbl(runningBal_Str)
                End If
            End If
            drMyAdap = Nothing

            ' This is the same early exit as the average: a zero or negative opening returns 0
            ' without reading the month.
            If GetLowestBalance <= 0 Then GetLowestBalance = 0 : Exit Function

            ' sumAve holds the lowest value so far. It is seeded with the opening balance, so a
            ' month that only rises, or has no lines, returns the opening balance.
            sumAve = GetLowestBalance
            runningBal = GetLowestBalance

            ' Only amounts are selected. The ORDER BY still matters because it fixes the order of
            ' the running balances, and so which low points occur.
            myCommand.CommandText = "SELECT td.credit, td.debit " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND month(t.doc_date) =@month " +
                               "AND year(t.doc_date) =@year " +
                               "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                Dim debit, credit As Double
                debit = 0
                credit = 0
                Dim bolFirst As Boolean = True
                ' Each line moves the running balance, and in both branches a negative running
                ' balance is never taken as the lowest. Example: opening 1000, then -300, -800,
                ' +200 gives 700, -100, 100, so the result is 100.
                For i = 0 To drMyAdap.Rows.Count - 1
                    debit = CDbl(drMyAdap.Rows(i)("debit").ToString)
                    credit = CDbl(drMyAdap.Rows(i)("credit").ToString)
                    runningBal += credit - debit
                    If bolFirst Then
                        If runningBal >= 0 Then
                            If sumAve > runningBal Then
                                sumAve = runningBal
                            End If
                            bolFirst = False
                        End If
                    Else
                        If runningBal >= 0 Then
                            If sumAve > runningBal Then
                                sumAve = runningBal
                            End If
                        End If
                    End If
                Next
                GetLowestBalance = sumAve
            End If
            drMyAdap = Nothing

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same average-daily-balance walk as GetAverageDailyBalance, but it spans every month
    ''' from FirstMonth_EndDate's month through Quarterly_EndDate's month. The opening still covers
    ''' lines up to the last day before the first month.
    ''' </summary>
    Private Function GetAverageDailyBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double

        GetAverageDailyBalance_Quarterly = 0

        Dim ctr As Integer
        Dim firstmonth_begDate As Date
        Dim firstmonth_BegDate_X As String

        Dim drMyAdap As DataTable
        Dim runningBal_Str As String
        Dim sumAvgTmp As Double
        Dim i As Integer
        Try
            ctr = 0
            firstmonth_BegDate_X = ""
            firstmonth_begDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            firstmonth_BegDate_X = Format(firstmonth_begDate, "yyyy-MM-dd")

            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND t.doc_date <= @begdate "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@begdate", firstmonth_BegDate_X)

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                runningBal_Str = drMyAdap.Rows(0)("balance").ToString & ""
                If runningBal_Str <> "" Then
                    GetAverageDailyBalance_Quarterly += CDbl(runningBal_Str)
                End If
            End If
            drMyAdap = Nothing

            ' Here too, a zero or negative opening returns 0 for the whole span.
            If GetAverageDailyBalance_Quarterly <= 0 Then GetAverageDailyBalance_Quarterly = 0 : Exit Function

            ' Year and month are combined into one month count, so a row matches every month from
            ' @month/@year through @month_end/@year_end, even across a year end.
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND year(t.doc_date)*12+month(t.doc_date) >= @year*12+@month " +
                               "AND year(t.doc_date)*12+month(t.doc_date) <= @year_end*12+@month_end " +
                               "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@month_end", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@year_end", Year(Quarterly_EndDate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                Dim debit, credit As Double
                Dim runningBal_X As Double
                debit = 0
                credit = 0
                runningBal_X = GetAverageDailyBalance_Quarterly
                ' Days are counted from the 1st of the first month. When every running balance
                ' stays non-negative, the weights add up to the calendar days from that 1st to the
                ' end of Quarterly_EndDate's month.
                ctr = DateDiff("d", firstmonth_begDate, drMyAdap.Rows(0)("doc_date")) - 1
                sumAvgTmp = runningBal_X * ctr
                For i = 0 To drMyAdap.Rows.Count - 1
                    debit = drMyAdap.Rows(i)("debit")
                    credit = drMyAdap.Rows(i)("credit")
                    ' The last balance is held to the end of the month of Quarterly_EndDate.
                    Dim days As Integer = DateDiff("d", drMyAdap.Rows(i)("doc_date"), If(i < drMyAdap.Rows.Count - 1, drMyAdap.Rows(i + 1)("doc_date"), DateSerial(Year(Quarterly_EndDate), Month(Quarterly_EndDate) + 1, 1)))
                    runningBal_X += credit - debit
                    If runningBal_X >= 0 Then
                        sumAvgTmp += runningBal_X * days
                        ctr += days
                    End If
                Next
                ' Example over a 92-day span: opening 500 is held 30 days, giving 15000. Then +400
                ' on day 31 makes the balance 900, held 62 days, giving 55800. The result is 70800
                ' / 92 = 769.57.
                GetAverageDailyBalance_Quarterly = If(ctr > 0, sumAvgTmp / ctr, 0)
            End If
            drMyAdap = Nothing

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same lowest-balance walk as GetLowestBalance, over the months from
    ''' FirstMonth_EndDate through Quarterly_EndDate. A zero or negative opening returns 0, and a
    ''' span without lines returns the opening.
    ''' </summary>
    Private Function GetLowestBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double

        GetLowestBalance_Quarterly = 0
        Dim runningBal As Double
        Dim firstmonth_begDate As Date
        Dim sumAve As Double
        Dim firstmonth_BegDate_X As String

        Dim drMyAdap As DataTable
        Dim runningBal_Str As String
        Dim i As Integer
        Try
            runningBal = 0
            sumAve = 0
            firstmonth_BegDate_X = ""
            firstmonth_begDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            firstmonth_BegDate_X = Format(firstmonth_begDate, "yyyy-MM-dd")

            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND t.doc_date <= @begdate "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@begdate", firstmonth_BegDate_X)

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                runningBal_Str = drMyAdap.Rows(0)("balance").ToString & ""
                If runningBal_Str <> "" Then
                    GetLowestBalance_Quarterly += CDbl(runningBal_Str)
                End If
            End If
            drMyAdap = Nothing

            If GetLowestBalance_Quarterly <= 0 Then GetLowestBalance_Quarterly = 0 : Exit Function

            sumAve = GetLowestBalance_Quarterly
            runningBal = GetLowestBalance_Quarterly

            ' The month-count range matches the one in GetAverageDailyBalance_Quarterly, so both
            ' methods read the same lines for the same dates.
            myCommand.CommandText = "SELECT td.credit, td.debit " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND year(t.doc_date)*12+month(t.doc_date) >= @year*12+@month " +
                               "AND year(t.doc_date)*12+month(t.doc_date) <= @year_end*12+@month_end " +
                               "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@month_end", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@year_end", Year(Quarterly_EndDate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            drMyAdap = myDataFunction

            If drMyAdap.Rows.Count > 0 Then
                Dim debit, credit As Double
                debit = 0
                credit = 0
                Dim bolFirst As Boolean = True
                For i = 0 To drMyAdap.Rows.Count - 1
                    debit = CDbl(drMyAdap.Rows(i)("debit").ToString)
                    credit = CDbl(drMyAdap.Rows(i)("credit").ToString)
                    runningBal += credit - debit
                    If bolFirst Then
                        If runningBal >= 0 Then
                            If sumAve > runningBal Then
                                sumAve = runningBal
                            End If
                            bolFirst = False
                        End If
                    Else
                        If runningBal >= 0 Then
                            If sumAve > runningBal Then
                                sumAve = runningBal
                            End If
                        End If
                    End If
                Next
                ' The minimum covers the whole span, so a low point in any of its months sets the
                ' result.
                GetLowestBalance_Quarterly = sumAve
            End If
            drMyAdap = Nothing

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the month of dAge_Enddate has no posted line for this register and idgl4.
    ''' Only the row count is used, so a month whose lines net to zero still counts as active.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        CheckDormant = False

        Dim i, ctr As Integer

        Try
            ctr = 0 : i = 0
            myCommand.CommandText = "SELECT td.credit, td.debit " +
                               "FROM trandet td " +
                               "LEFT JOIN tran t on t.idtran=td.idtran " +
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " +
                               "WHERE tl.idaccount_register=@idaccount_register " +
                               "AND td.idgl4=@idgl4 " +
                               "AND t.posted='1' " +
                               "AND month(t.doc_date) =@month " +
                               "AND year(t.doc_date) =@year " +
                               "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            Dim drMyAdap_Tmp = myDataFunction

            If drMyAdap_Tmp.Rows.Count <= 0 Then CheckDormant = True

            drMyAdap_Tmp = Nothing


        Catch ex As Exception
            ' After a query error the message is shown and the function returns False, the same as
            ' a month with activity.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Sets every total and item-count label back to "0", empties the document number, hides the
    ''' mode label and sets id to an empty string, so no figures from an earlier run stay on screen.
    ''' </summary>
    Private Sub ResetValues()
        With Me
            .lblTotalSavingsCurrentBalance.Text = "0"
            .lblTotalAverage.Text = "0"
            .lblTotalInterestAverage.Text = "0"
            .lblTotalLowest.Text = "0"
            .lblTotalLowestInterest.Text = "0"
            .lblNumberItems.Text = "0"
            .lblDocNumber.Text = ""
            .lblMode.Visible = False
            .lblDormantItems.Text = "0"
            .lblADBItems.Text = "0"
            .lblLowestItems.Text = "0"
            id = ""
        End With
    End Sub


End Class
