' Computes balance figures for one account register and GL code from posted transaction entries.
' It covers the average daily balance and the lowest balance, for the month of FirstMonth_EndDate
' or for the months through Quarterly_EndDate, checks whether a month has no entries, and resets
' the form's summary labels. Each balance method first sums credits minus debits for posted
' entries up to the last day of the month before FirstMonth_EndDate. If that sum is zero or less,
' the method returns 0; otherwise it reads the period's entries in posting order and walks a
' running balance from that opening figure. Every method shares the form's myCommand, myAdapter
' and myDataFunction, clearing parameters and emptying the table before each query, so a result
' must be fully read before the next query runs.
Partial Public Class frmAdjustmentGeneratorHome
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the day-weighted average of the running balance over the month of
    ''' FirstMonth_EndDate. It returns 0 when the balance carried into the month is zero or less,
    ''' and returns the carried-in balance unchanged when the month has no posted entries.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double
        Dim Amount As Double = 0.0
        Dim debit As Double
        Dim credit As Double
        Dim EntryCount As Integer

        Dim FirstMonth_LowestBalance As Double
        Dim FirstMonth_LowestBalanceInterest As Double
        Dim DayBeforeDefaultRange As Date
        Dim DayBeforeDefaultRange_Format As String
        Dim MemberSavingsBeforeFirstMonthBalance As Double
        Dim RuntotalPreviousMonth As Double

        'running balance
        Dim MemberSavingsFirstMonthBalance As Double
        Dim MemberSavingsMinimumBalance As Double

        Dim myReader As DataTable
        Dim runningbal As String
        'get running balance before first month
        Try
            EntryCount = 0
            runningbal = ""
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Subtracting the day of the month gives the last day of the previous month, whatever
            ' day FirstMonth_EndDate falls on: 2024-03-31 minus 31 days and 2024-03-15 minus 15
            ' days both give 2024-02-29.
            DayBeforeDefaultRange = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            DayBeforeDefaultRange_Format = Format(DayBeforeDefaultRange, "yyyy-MM-dd")

            ' The cut-off is inclusive, so the opening balance takes in every posted entry through
            ' that last day; when no entries match, SUM returns NULL rather than no row.
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                "AND td.idgl4=@idgl4 " & _
                "AND t.posted='1' " & _
                "AND t.doc_date <= '" & DayBeforeDefaultRange_Format & "' "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                ' A NULL sum reads as an empty string, which leaves the opening balance at 0; a
                ' non-empty string is converted to Double by the addition.
                runningbal = myReader.Rows(0).Item("balance").ToString & ""

                If runningbal <> "" Then
                    MemberSavingsBeforeFirstMonthBalance += runningbal
                End If
            End If
            myReader = Nothing

            ' Exit Function returns the function's default value, 0, so a zero or overdrawn
            ' opening balance yields 0, not the opening figure.
            If MemberSavingsBeforeFirstMonthBalance <= 0 Then
                'no running before first month, next record
                MemberSavingsBeforeFirstMonthBalance = 0
                Exit Function
            End If
            ' From here on, a month with no entries, or a day count that ends at 0, returns this
            ' opening balance as the result.
            Amount = MemberSavingsBeforeFirstMonthBalance

            ' Clearing myDataFunction below discards the opening-balance row, which has already
            ' been read. Rows come by date and, within a day, by last_update, so the running total
            ' follows posting order.
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                                    "AND td.idgl4=@idgl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND month(t.doc_date) ='" & Month(FirstMonth_EndDate) & "' " & _
                                    "AND year(t.doc_date) ='" & Year(FirstMonth_EndDate) & "' " & _
                                    "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                debit = 0
                credit = 0

                RuntotalPreviousMonth = MemberSavingsBeforeFirstMonthBalance
                FirstMonth_LowestBalance = 0
                ' The opening balance is held from the 1st of the month to the day before the
                ' first entry.
                EntryCount = DateDiff("d", DayBeforeDefaultRange, myReader.Rows(0).Item("doc_date")) - 1
                ' With a prior month end of 2024-02-29 and a first entry on 2024-03-05, EntryCount
                ' is 5 - 1 = 4, so the opening balance is weighted by 4 days; a first entry on the
                ' 1st gives 0 days.
                MemberSavingsFirstMonthBalance = RuntotalPreviousMonth * EntryCount

                ' Each entry's balance counts for the days it is held: until the next entry's day
                ' (0 days for an earlier entry of the same day), the last one to the month end.
                ' An entry that leaves a negative balance is dropped from both the sum and the day
                ' count, but its amount still carries into the running total. For example, an
                ' opening balance of 100 with +50 on the 31st of a 31-day month gives
                ' (100 x 30 + 150) / 31 = 101.61.
                For j As Integer = 0 To myReader.Rows.Count - 1
                    debit = myReader.Rows(j).Item("debit")
                    credit = myReader.Rows(j).Item("credit")
                    ' For the last row, DateSerial with month + 1 gives the 1st of the next month
                    ' and rolls a December month into January of the next year. An entry on 31
                    ' March therefore counts for 1 day.
                    Dim days As Integer = DateDiff("d", myReader.Rows(j).Item("doc_date"), If(j < myReader.Rows.Count - 1, myReader.Rows(j + 1).Item("doc_date"), DateSerial(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate) + 1, 1)))
                    RuntotalPreviousMonth += credit - debit

                    'check for negative balance
                    If RuntotalPreviousMonth < 0 Then
                        Continue For
                    Else
                        'get latest positive balance
                        MemberSavingsFirstMonthBalance += RuntotalPreviousMonth * days

                        EntryCount += days
                    End If
                Next

                ' EntryCount can be 0, for example when the only entry falls on the 1st and leaves
                ' a negative balance; the guard then keeps Amount at the opening balance instead
                ' of dividing by zero.
                If EntryCount > 0 Then Amount = MemberSavingsFirstMonthBalance / EntryCount
            End If
            myReader = Nothing
        Catch ex As Exception
            ' Any failure, including a debit or credit that won't convert to Double, shows the
            ' error and returns Amount as it stood: 0 before the opening balance is read, the
            ' opening balance after.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return Amount
    End Function

    ''' <summary>
    ''' Returns the lowest non-negative running balance reached in the month of FirstMonth_EndDate,
    ''' counting the carried-in balance as the first candidate. It returns 0 when that carried-in
    ''' balance is zero or less.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double
        Dim Amount As Double = 0.0
        Dim FirstMonth_LowestBalance As Double
        Dim FirstMonth_LowestBalanceInterest As Double
        Dim DayBeforeDefaultRange As Date
        Dim DayBeforeDefaultRange_Format As String
        Dim MemberSavingsBeforeFirstMonthBalance As Double
        Dim RuntotalPreviousMonth As Double

        'running balance
        Dim MemberSavingsFirstMonthBalance As Double
        Dim MemberSavingsMinimumBalance As Double

        Dim debit As Double
        Dim credit As Double
        Dim runningbal As String
        Dim RunningBalFlag As Boolean
        Dim runString As String
        Dim myReader As DataTable
        Dim index As Integer

        Try
            FirstMonth_LowestBalance = 0
            MemberSavingsMinimumBalance = 0
            runningbal = ""
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)


            DayBeforeDefaultRange = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            DayBeforeDefaultRange_Format = Format(DayBeforeDefaultRange, "yyyy-MM-dd")

            ' The opening query is the same as in GetAverageDailyBalance, up to the last day of
            ' the month before FirstMonth_EndDate.
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                "AND td.idgl4=@idgl4 " & _
                "AND t.posted='1' " & _
                "AND t.doc_date <= '" & DayBeforeDefaultRange_Format & "' "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                runString = myReader.Rows(0).Item("balance").ToString & ""

                If runString <> "" Then
                    ' An empty string, from a NULL sum, is skipped, so the opening balance stays 0
                    ' and the method exits below.
                    MemberSavingsBeforeFirstMonthBalance += runString
                End If
            End If
            myReader = Nothing

            ' Exit Function returns 0 here, not Amount.
            If MemberSavingsBeforeFirstMonthBalance <= 0 Then
                'no running before first month, next record
                MemberSavingsBeforeFirstMonthBalance = 0
                Exit Function
            End If
            Amount = MemberSavingsBeforeFirstMonthBalance

            'get lowest of first month
            MemberSavingsMinimumBalance = MemberSavingsBeforeFirstMonthBalance
            ' The minimum starts at the opening balance, so the result can never be above it; with
            ' no entries that month, the opening balance is returned.
            RuntotalPreviousMonth = MemberSavingsBeforeFirstMonthBalance

            ' Only the order of entries matters here; dates are not read, and every entry's
            ' running total is a candidate however briefly it was held.
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                                    "AND td.idgl4=@idgl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND month(t.doc_date) ='" & Month(FirstMonth_EndDate) & "' " & _
                                    "AND year(t.doc_date) ='" & Year(FirstMonth_EndDate) & "' " & _
                                    "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                debit = 0
                credit = 0
                RunningBalFlag = True

                'computation for lowest balance 
                For index = 0 To myReader.Rows.Count - 1
                    debit = myReader.Rows(index).Item("debit").ToString
                    credit = myReader.Rows(index).Item("credit").ToString

                    'get latest running balance per entry
                    RuntotalPreviousMonth += credit - debit

                    ' Both branches apply the same rule: a negative running total is skipped, and
                    ' any other total replaces the minimum if smaller. For example, opening 500
                    ' with entries -200, -400 and +250 gives 300, -100 (skipped) and 150, so the
                    ' result is 150 although the balance dipped to -100.
                    If RunningBalFlag = True Then
                        ''check for negative balance
                        If RuntotalPreviousMonth < 0 Then
                            Continue For
                        Else
                            'lowest balance
                            If MemberSavingsMinimumBalance > RuntotalPreviousMonth Then
                                MemberSavingsMinimumBalance = RuntotalPreviousMonth
                            End If

                            RunningBalFlag = False
                        End If
                    Else
                        ''check for negative balance
                        If RuntotalPreviousMonth < 0 Then
                            Continue For
                        Else
                            'lowest balance
                            If MemberSavingsMinimumBalance > RuntotalPreviousMonth Then
                                MemberSavingsMinimumBalance = RuntotalPreviousMonth
                            End If
                        End If
                    End If

                Next

                ' Reached only when the month has entries; the negative totals skipped above never
                ' become the result.
                Amount = MemberSavingsMinimumBalance
            End If
            myReader = Nothing
        Catch ex As Exception
            ' On failure, the message is shown and Amount is returned as it stood, which is the
            ' opening balance once that was read.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return Amount
    End Function

    ''' <summary>
    ''' Returns the day-weighted average balance from the 1st of FirstMonth_EndDate's month to the
    ''' end of Quarterly_EndDate's month, using the same rules as GetAverageDailyBalance. Those
    ''' rules are a 0 result for a non-positive opening balance and dropping the days of negative
    ''' balances.
    ''' </summary>
    Private Function GetAverageDailyBalance_Quarterly(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object, ByVal Quarterly_EndDate As Object) As Double
        Dim Amount As Double = 0.0
        Dim debit As Double
        Dim credit As Double
        Dim EntryCount As Integer

        Dim FirstMonth_LowestBalance As Double
        Dim FirstMonth_LowestBalanceInterest As Double
        Dim DayBeforeDefaultRange As Date
        Dim DayBeforeDefaultRange_Format As String
        Dim MemberSavingsBeforeFirstMonthBalance As Double
        Dim RuntotalPreviousMonth As Double

        'running balance
        Dim MemberSavingsFirstMonthBalance As Double
        Dim MemberSavingsMinimumBalance As Double

        Dim myReader As DataTable
        Dim runningbal As String
        'get running balance before first month
        Try
            EntryCount = 0
            runningbal = ""
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' The span starts on the 1st of FirstMonth_EndDate's month, since the opening balance
            ' runs through the day before it.
            DayBeforeDefaultRange = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            DayBeforeDefaultRange_Format = Format(DayBeforeDefaultRange, "yyyy-MM-dd")

            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                "AND td.idgl4=@idgl4 " & _
                "AND t.posted='1' " & _
                "AND t.doc_date <= '" & DayBeforeDefaultRange_Format & "' "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                runningbal = myReader.Rows(0).Item("balance").ToString & ""

                If runningbal <> "" Then
                    MemberSavingsBeforeFirstMonthBalance += runningbal
                End If
            End If
            myReader = Nothing

            If MemberSavingsBeforeFirstMonthBalance <= 0 Then
                'no running before first month, next record
                MemberSavingsBeforeFirstMonthBalance = 0
                Exit Function
            End If
            Amount = MemberSavingsBeforeFirstMonthBalance

            ' Year and month are combined into one month count, so the months from FirstMonth_EndDate
            ' through Quarterly_EndDate are taken as one span, even across a year end.
            myCommand.Parameters.AddWithValue("@first_month", Year(FirstMonth_EndDate) * 12 + Month(FirstMonth_EndDate))
            ' November 2024 is 2024*12+11 = 24299 and January 2025 is 24301, so the range takes
            ' November, December and January. These two parameters are added after the opening
            ' query, which doesn't use them; the Clear at the start of each method removes them.
            myCommand.Parameters.AddWithValue("@last_month", Year(Quarterly_EndDate) * 12 + Month(Quarterly_EndDate))
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                                    "AND td.idgl4=@idgl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND year(t.doc_date)*12+month(t.doc_date) >= @first_month " & _
                                    "AND year(t.doc_date)*12+month(t.doc_date) <= @last_month " & _
                                    "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                debit = 0
                credit = 0

                ' The quarter is averaged as one series of days, not month by month, the last
                ' balance held to the end of the month of Quarterly_EndDate.
                RuntotalPreviousMonth = MemberSavingsBeforeFirstMonthBalance
                FirstMonth_LowestBalance = 0
                ' The first entry may fall in a later month of the span. For a span starting 1
                ' January with no entries until 10 February, DateDiff from 31 December is 41, so
                ' 40 days are weighted at the opening balance.
                EntryCount = DateDiff("d", DayBeforeDefaultRange, myReader.Rows(0).Item("doc_date")) - 1
                MemberSavingsFirstMonthBalance = RuntotalPreviousMonth * EntryCount

                For j As Integer = 0 To myReader.Rows.Count - 1
                    debit = myReader.Rows(j).Item("debit")
                    credit = myReader.Rows(j).Item("credit")
                    ' For the last row, the end is the 1st of the month after Quarterly_EndDate,
                    ' so its days run to that month's end; month 13 rolls into January of the next
                    ' year.
                    Dim days As Integer = DateDiff("d", myReader.Rows(j).Item("doc_date"), If(j < myReader.Rows.Count - 1, myReader.Rows(j + 1).Item("doc_date"), DateSerial(Year(Quarterly_EndDate), Month(Quarterly_EndDate) + 1, 1)))
                    RuntotalPreviousMonth += credit - debit

                    'check for negative balance
                    If RuntotalPreviousMonth < 0 Then
                        Continue For
                    Else
                        'get latest positive balance
                        MemberSavingsFirstMonthBalance += RuntotalPreviousMonth * days

                        EntryCount += days
                    End If
                Next

                ' When no balance goes negative, the divisor is every day of the span: for October
                ' through December, (first entry - 30 Sep - 1) + (1 Jan - first entry) = 92.
                If EntryCount > 0 Then Amount = MemberSavingsFirstMonthBalance / EntryCount
            End If
            myReader = Nothing
        Catch ex As Exception
            ' On failure, the message is shown and Amount is returned as it stood.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return Amount
    End Function

    ''' <summary>
    ''' Returns the lowest non-negative running balance over the months from FirstMonth_EndDate
    ''' through Quarterly_EndDate, starting from the carried-in balance. It returns 0 when that
    ''' balance is zero or less.
    ''' </summary>
    Private Function GetLowestBalance_Quarterly(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object, ByVal Quarterly_EndDate As Object) As Double
        Dim Amount As Double = 0.0
        Dim FirstMonth_LowestBalance As Double
        Dim FirstMonth_LowestBalanceInterest As Double
        Dim DayBeforeDefaultRange As Date
        Dim DayBeforeDefaultRange_Format As String
        Dim MemberSavingsBeforeFirstMonthBalance As Double
        Dim RuntotalPreviousMonth As Double

        'running balance
        Dim MemberSavingsFirstMonthBalance As Double
        Dim MemberSavingsMinimumBalance As Double

        Dim debit As Double
        Dim credit As Double
        Dim runningbal As String
        Dim RunningBalFlag As Boolean
        Dim runString As String
        Dim myReader As DataTable
        Dim index As Integer

        Try
            FirstMonth_LowestBalance = 0
            MemberSavingsMinimumBalance = 0
            runningbal = ""
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)


            DayBeforeDefaultRange = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            DayBeforeDefaultRange_Format = Format(DayBeforeDefaultRange, "yyyy-MM-dd")

            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                "AND td.idgl4=@idgl4 " & _
                "AND t.posted='1' " & _
                "AND t.doc_date <= '" & DayBeforeDefaultRange_Format & "' "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                runString = myReader.Rows(0).Item("balance").ToString & ""

                If runString <> "" Then
                    MemberSavingsBeforeFirstMonthBalance += runString
                End If
            End If
            myReader = Nothing

            If MemberSavingsBeforeFirstMonthBalance <= 0 Then
                'no running before first month, next record
                MemberSavingsBeforeFirstMonthBalance = 0
                ' Exit Function returns 0 here, not Amount.
                Exit Function
            End If
            Amount = MemberSavingsBeforeFirstMonthBalance

            'get lowest of the quarter
            MemberSavingsMinimumBalance = MemberSavingsBeforeFirstMonthBalance
            ' Same running minimum as GetLowestBalance, carried across every entry of the span in
            ' posting order rather than reset each month.
            RuntotalPreviousMonth = MemberSavingsBeforeFirstMonthBalance

            ' Uses the same month span as the quarterly average.
            myCommand.Parameters.AddWithValue("@first_month", Year(FirstMonth_EndDate) * 12 + Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@last_month", Year(Quarterly_EndDate) * 12 + Month(Quarterly_EndDate))
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                                    "AND td.idgl4=@idgl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND year(t.doc_date)*12+month(t.doc_date) >= @first_month " & _
                                    "AND year(t.doc_date)*12+month(t.doc_date) <= @last_month " & _
                                    "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            If myReader.Rows.Count > 0 Then
                debit = 0
                credit = 0
                RunningBalFlag = True

                'computation for lowest balance 
                For index = 0 To myReader.Rows.Count - 1
                    debit = myReader.Rows(index).Item("debit").ToString
                    credit = myReader.Rows(index).Item("credit").ToString

                    'get latest running balance per entry
                    RuntotalPreviousMonth += credit - debit

                    If RunningBalFlag = True Then
                        ''check for negative balance
                        If RuntotalPreviousMonth < 0 Then
                            Continue For
                        Else
                            'lowest balance
                            If MemberSavingsMinimumBalance > RuntotalPreviousMonth Then
                                MemberSavingsMinimumBalance = RuntotalPreviousMonth
                            End If

                            RunningBalFlag = False
                        End If
                    Else
                        ''check for negative balance
                        If RuntotalPreviousMonth < 0 Then
                            Continue For
                        Else
                            'lowest balance
                            If MemberSavingsMinimumBalance > RuntotalPreviousMonth Then
                                MemberSavingsMinimumBalance = RuntotalPreviousMonth
                            End If
                        End If
                    End If

                Next

                ' With entries in the span, the result is the lowest non-negative total, never
                ' above the opening balance.
                Amount = MemberSavingsMinimumBalance
            End If
            myReader = Nothing
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return Amount
    End Function


    ''' <summary>
    ''' Returns True when the account register has no posted entries for this GL code in the month
    ''' and year of dAge_Enddate; any entry at all, whatever its amount, makes it False.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal dAge_Enddate As Object) As Boolean
        Dim CheckDormantFlag As Boolean = False

        Dim myReader As DataTable
        Dim credit As Integer
        Dim debit As Integer

        Try
            credit = 0
            debit = 0
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)

            ' Only the presence of rows is used; the credit and debit values fetched are not read.
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                "AND td.idgl4=@idgl4 " & _
                "AND t.posted='1' " & _
                "AND month(t.doc_date) ='" & Month(dAge_Enddate) & "' " & _
                "AND year(t.doc_date) ='" & Year(dAge_Enddate) & "' " & _
                "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myReader = myDataFunction

            ' An empty result is what marks the account dormant for that month.
            If myReader.Rows.Count <= 0 Then
                CheckDormantFlag = True
            End If
            myReader = Nothing
        Catch ex As Exception
            ' On a failed query, the message is shown and False is returned, so the account counts
            ' as not dormant.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return CheckDormantFlag
    End Function

    ''' <summary>
    ''' Sets every total and item-count label back to "0", blanks the document number, hides the
    ''' mode label and clears the form-level id.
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
