' Computes balance figures for one account register and idgl4 pair from posted transaction lines
' in MySQL: the average daily balance and the lowest running balance, each for a single month or
' for a range of months. It also checks whether a month had any posted activity, and resets the
' summary labels on the form. Each balance function first sums every posted entry up to the last
' day of the month before the period to get an opening balance. If that balance is not positive it
' returns 0; otherwise it walks the period's entries in date and last_update order. All functions
' reuse the shared myCommand, myAdapter and myDataFunction objects, replacing their SQL text,
' parameters and rows on every call, so each result must be used before the next call. Errors are
' shown in a message box and not rethrown.
Imports MySql.Data.MySqlClient
Partial Public Class frmAdjustmentGenerator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the day-weighted average of the running balance over the calendar month containing
    ''' FirstMonth_EndDate. The parameters are untyped, so DatePart, Month and Year convert them
    ''' late-bound, and any value convertible to a date is accepted.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double
        GetAverageDailyBalance = 0.0
        Try
            Dim NumberDays As Integer = 0
            Dim dFirst_Month_Start_Date As Date
            Dim Out_FirstMonthEndDate As String = ""
            Dim PreviousMonth_EndDate As String
            ' Subtracting the day-of-month from the date gives the last day of the previous month:
            ' for a date on the 31st, 31 days are taken off. This holds for any day within the
            ' month, not only its last day.
            dFirst_Month_Start_Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            ' The yyyy-MM-dd text is compared against doc_date with <=, so the opening balance
            ' includes every posted entry up to and including that previous month end.
            Out_FirstMonthEndDate = Format(dFirst_Month_Start_Date, "yyyy-MM-dd")
            'Get Previous Month End Date and Balance
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= @doc_date "
            ' The command is shared by every function here, so the previous call's parameters must
            ' be removed before the new ones are added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@doc_date", Out_FirstMonthEndDate)
            ' Clearing the shared table's rows makes the row count and row 0 below reflect only
            ' this query.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    ' SUM over no matching rows yields NULL, whose ToString is empty, so an
                    ' account with no history keeps the result at 0 and takes the early exit
                    ' below.
                    PreviousMonth_EndDate = .Rows(0).Item("balance").ToString & ""
                    If PreviousMonth_EndDate <> "" Then
                        ' The balance text is added to the Double result by implicit conversion.
                        GetAverageDailyBalance = GetAverageDailyBalance + PreviousMonth_EndDate
                    End If

                End If
            End With
            'if no beginning balance, exit calculation
            If GetAverageDailyBalance <= 0 Then
                ' A zero or negative opening balance returns 0 without reading the month's
                ' entries, even if those entries would bring the balance above zero.
                GetAverageDailyBalance = 0
                Exit Function
            End If

            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit FROM trandet td " & _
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
            ' Entries are matched on the month and year of FirstMonth_EndDate, so the period
            ' always runs from the 1st to the last day of that month.
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                ' With no entries in the month, the function returns the opening balance
                ' unchanged, since the result already holds it.
                If .Rows.Count > 0 Then
                    Dim debit, credit, dummy_Average, dummy_daily_Average As Double
                    debit = 0
                    credit = 0
                    dummy_Average = GetAverageDailyBalance
                    ' The opening balance is held from the 1st of the month to the day before the
                    ' first entry.
                    NumberDays = DateDiff("d", dFirst_Month_Start_Date, .Rows(0).Item("doc_date")) - 1
                    ' Holds the running sum of balance times days, to be divided by the total day
                    ' count at the end.
                    dummy_daily_Average = dummy_Average * NumberDays
                    'Previous Month Balance
                    For i As Integer = 0 To .Rows.Count - 1
                        ' CDbl raises an error on a NULL debit or credit, which jumps to the Catch
                        ' and leaves the opening balance as the result.
                        debit = CDbl(.Rows(i).Item("debit"))
                        credit = CDbl(.Rows(i).Item("credit"))
                        ' The average is taken over calendar days: the running balance after each
                        ' entry is held until the next entry's day (0 days for an earlier entry of the
                        ' same day), the last one to the month end. Example: opening 1000 and +500 on
                        ' the 31st of a 31-day month give (1000 x 30 + 1500) / 31 = 1016.13.
                        Dim days As Integer = DateDiff("d", .Rows(i).Item("doc_date"), If(i < .Rows.Count - 1, .Rows(i + 1).Item("doc_date"), DateSerial(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate) + 1, 1)))
                        ' The running balance always carries every entry forward, including those
                        ' applied while it is negative.
                        dummy_Average = dummy_Average + (credit - debit)
                        ' A running balance below zero is left out of both the sum and the day
                        ' count, but it still carries forward into the following entries.
                        If dummy_Average < 0 Then
                            'Continue To Next Transaction we just want to total positive amount
                        Else
                            ' Adding the days only when the balance is non-negative keeps the
                            ' divisor equal to the number of days actually summed.
                            dummy_daily_Average += dummy_Average * days
                            NumberDays += days
                        End If
                    Next
                    ' Guards the division: a first entry on the 1st gives 0 starting days, and if
                    ' every later running balance is negative the count stays 0, so the opening
                    ' balance is returned.
                    If NumberDays > 0 Then
                        GetAverageDailyBalance = dummy_daily_Average / NumberDays
                    End If
                End If
            End With
        Catch ex As Exception
            ' On any error the function returns whatever value it had reached, which may be 0 or
            ' the opening balance.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Returns the smallest non-negative running balance seen after the opening balance and each
    ''' posted entry of the month containing FirstMonth_EndDate.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double
        GetLowestBalance = 0.0
        Try
            Dim Daily_Balance As Double = 0
            Dim dFirst_Month_Start_Date As Date
            Dim Lowest_Balance As Double = 0
            Dim Out_FirstMonthEndDate As String = ""
            Dim PreviousMonth_EndDate As String
            ' This is the same previous-month-end calculation as in the average function, so both
            ' figures share one opening balance.
            dFirst_Month_Start_Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Out_FirstMonthEndDate = Format(dFirst_Month_Start_Date, "yyyy-MM-dd")
            'Get Previous Month End Date and Balance
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@doc_date", Out_FirstMonthEndDate)
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    ' A NULL sum for an account with no prior entries becomes empty text and is
                    ' skipped, which leads to the zero exit below.
                    PreviousMonth_EndDate = .Rows(0).Item("balance").ToString & ""
                    If PreviousMonth_EndDate <> "" Then
                        GetLowestBalance = GetLowestBalance + PreviousMonth_EndDate
                    End If
                End If
            End With
            'if no beginning balance, exit calculation
            If GetLowestBalance <= 0 Then
                ' As in the average function, a non-positive opening balance returns 0 without
                ' examining the month.
                GetLowestBalance = 0
                Exit Function
            End If
            ' Both values start at the opening balance, so the result is never above it, and with
            ' no entries in the month it is the opening balance itself.
            Lowest_Balance = GetLowestBalance
            Daily_Balance = GetLowestBalance
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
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
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim debit, credit As Double
                    debit = 0
                    credit = 0
                    Dim isFirstRound As Boolean = True
                    For i As Integer = 0 To .Rows.Count - 1
                        ' ToString turns a NULL amount into empty text, which CDbl rejects, so the
                        ' error reaches the Catch.
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)
                        ' The balance is checked after every entry rather than once per day, so a
                        ' dip during a day counts as the lowest even if a later entry that day
                        ' restores it.
                        Daily_Balance = Daily_Balance + (credit - debit)

                        If isFirstRound Then
                            If Daily_Balance < 0 Then
                                'Continue To Next Transaction we just want to total positive amount
                            Else
                                ' Example: opening 1000, then -300 (700), -900 (-200, skipped as
                                ' negative) and +500 (300) gives a lowest of 300. Because only
                                ' non-negative balances can replace it, the result is never below
                                ' 0.
                                If Lowest_Balance > Daily_Balance Then
                                    Lowest_Balance = Daily_Balance
                                End If
                                isFirstRound = False
                            End If

                        Else
                            If Daily_Balance < 0 Then
                                'Continue To Next Transaction we just want to total positive amount
                            Else
                                If Lowest_Balance > Daily_Balance Then
                                    Lowest_Balance = Daily_Balance
                                End If
                            End If

                        End If
                    Next
                    ' This is reached only when the month has entries; otherwise the result keeps
                    ' the opening balance set above.
                    GetLowestBalance = Lowest_Balance
                End If
            End With
        Catch ex As Exception
            ' On an error the value already assigned, 0 or the opening balance, is returned after
            ' the message.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' This is the same day-weighted average as the monthly version, but over every month from the
    ''' month of FirstMonth_EndDate through the month of Quarterly_EndDate. The opening balance is
    ''' still taken as of the end of the month before the first month.
    ''' </summary>
    Private Function GetAverageDailyBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double
        GetAverageDailyBalance_Quarterly = 0.0
        Try
            Dim NumberDays As Integer = 0
            Dim dFirst_Month_Start_Date As Date
            Dim Out_FirstMonthEndDate As String = ""
            Dim PreviousMonth_EndDate As String
            ' The opening balance date depends only on FirstMonth_EndDate, never on
            ' Quarterly_EndDate.
            dFirst_Month_Start_Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Out_FirstMonthEndDate = Format(dFirst_Month_Start_Date, "yyyy-MM-dd")
            'Get Previous Month End Date and Balance
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@doc_date", Out_FirstMonthEndDate)
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    PreviousMonth_EndDate = .Rows(0).Item("balance").ToString & ""
                    If PreviousMonth_EndDate <> "" Then
                        ' Empty text from a NULL sum is skipped, so an account with no prior
                        ' entries returns 0 below.
                        GetAverageDailyBalance_Quarterly = GetAverageDailyBalance_Quarterly + PreviousMonth_EndDate
                    End If
                End If
            End With
            'if no beginning balance, exit calculation
            If GetAverageDailyBalance_Quarterly <= 0 Then
                GetAverageDailyBalance_Quarterly = 0
                Exit Function
            End If
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND (year(t.doc_date)*100 + month(t.doc_date)) >= (@start_year*100 + @start_month) " & _
            "AND (year(t.doc_date)*100 + month(t.doc_date)) <= (@end_year*100 + @end_month) " & _
            "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Month and year are combined into one year-month value, so an entry is included when
            ' its year-month lies between the start and end year-month, even across a year end.
            myCommand.Parameters.AddWithValue("@start_month", Month(FirstMonth_EndDate))
            ' If the end year-month is earlier than the start, no rows match, and the opening
            ' balance is returned unchanged.
            myCommand.Parameters.AddWithValue("@start_year", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@end_month", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@end_year", Year(Quarterly_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim debit, credit, dummy_Average, dummy_daily_Average As Double
                    debit = 0
                    credit = 0
                    dummy_Average = GetAverageDailyBalance_Quarterly
                    ' The initial days are counted from the start of the first month only; any
                    ' earlier months of the range are not covered by this count.
                    NumberDays = DateDiff("d", dFirst_Month_Start_Date, .Rows(0).Item("doc_date")) - 1
                    dummy_daily_Average = dummy_Average * NumberDays
                    'Previous Month Balance
                    For i As Integer = 0 To .Rows.Count - 1
                        debit = CDbl(.Rows(i).Item("debit"))
                        credit = CDbl(.Rows(i).Item("credit"))
                        ' The last entry is held until the 1st of the month after
                        ' Quarterly_EndDate's month, so the day count spans the whole range;
                        ' DateSerial rolls month 13 into the next year.
                        Dim days As Integer = DateDiff("d", .Rows(i).Item("doc_date"), If(i < .Rows.Count - 1, .Rows(i + 1).Item("doc_date"), DateSerial(Year(Quarterly_EndDate), Month(Quarterly_EndDate) + 1, 1)))
                        dummy_Average = dummy_Average + (credit - debit)
                        If dummy_Average < 0 Then
                            'Continue To Next Transaction we just want to total positive amount
                        Else
                            dummy_daily_Average += dummy_Average * days
                            NumberDays += days
                        End If
                    Next
                    ' Averaged per calendar day across the whole range, to the end of the last
                    ' month, with negative running balances excluded as in the monthly version.
                    If NumberDays > 0 Then
                        ' With a zero day count, the opening balance already held in the result is
                        ' returned instead.
                        GetAverageDailyBalance_Quarterly = dummy_daily_Average / NumberDays
                    End If
                End If
            End With
        Catch ex As Exception
            ' An error returns the value reached so far after the message.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Returns the smallest non-negative running balance across every posted entry from the month
    ''' of FirstMonth_EndDate through the month of Quarterly_EndDate, starting from the balance at
    ''' the end of the month before.
    ''' </summary>
    Private Function GetLowestBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double
        GetLowestBalance_Quarterly = 0.0
        Try
            Dim Daily_Balance As Double = 0
            Dim dFirst_Month_Start_Date As Date
            Dim Lowest_Balance As Double = 0
            Dim Out_FirstMonthEndDate As String = ""
            Dim PreviousMonth_EndDate As String
            dFirst_Month_Start_Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Out_FirstMonthEndDate = Format(dFirst_Month_Start_Date, "yyyy-MM-dd")
            'Get Previous Month End Date and Balance
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@doc_date", Out_FirstMonthEndDate)
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    PreviousMonth_EndDate = .Rows(0).Item("balance").ToString & ""
                    If PreviousMonth_EndDate <> "" Then
                        GetLowestBalance_Quarterly = GetLowestBalance_Quarterly + PreviousMonth_EndDate
                    End If
                End If
            End With
            'if no beginning balance, exit calculation
            If GetLowestBalance_Quarterly <= 0 Then
                GetLowestBalance_Quarterly = 0
                Exit Function
            End If
            ' Seeding both values with the opening balance means a range without entries returns
            ' that balance, and the result is never above it.
            Lowest_Balance = GetLowestBalance_Quarterly
            Daily_Balance = GetLowestBalance_Quarterly
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND (year(t.doc_date)*100 + month(t.doc_date)) >= (@start_year*100 + @start_month) " & _
            "AND (year(t.doc_date)*100 + month(t.doc_date)) <= (@end_year*100 + @end_month) " & _
            "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@start_month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@start_year", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@end_month", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@end_year", Year(Quarterly_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim debit, credit As Double
                    debit = 0
                    credit = 0
                    Dim isFirstRound As Boolean = True
                    For i As Integer = 0 To .Rows.Count - 1
                        ' A NULL amount raises an error here, which is handled by the Catch.
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)
                        ' Negative balances are still carried forward, so a later credit has to
                        ' lift the balance back to zero or above before it can become the lowest.
                        Daily_Balance = Daily_Balance + (credit - debit)

                        If isFirstRound Then
                            If Daily_Balance < 0 Then
                                'Continue To Next Transaction we just want to total positive amount
                            Else
                                If Lowest_Balance > Daily_Balance Then
                                    Lowest_Balance = Daily_Balance
                                End If
                                isFirstRound = False
                            End If

                        Else
                            If Daily_Balance < 0 Then
                                'Continue To Next Transaction we just want to total positive amount
                            Else
                                If Lowest_Balance > Daily_Balance Then
                                    Lowest_Balance = Daily_Balance
                                End If
                            End If

                        End If
                    Next
                    ' This result is assigned only when rows were read; otherwise the opening
                    ' balance remains.
                    GetLowestBalance_Quarterly = Lowest_Balance
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the register and idgl4 pair has no posted entry in the month and year of
    ''' dAge_Enddate. Only the number of rows is used; the amounts are not read.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        Dim isDormant As Boolean = False
        Try
            Dim debit As Integer = 0
            Dim NumberDays As Integer = 0
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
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
            ' Only the single month of dAge_Enddate is checked, so activity in earlier or later
            ' months does not affect the result.
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                ' An empty month counts as dormant even when the account balance is non-zero.
                If .Rows.Count <= 0 Then
                    isDormant = True
                End If
            End With
        Catch ex As Exception
            ' On an error isDormant is still False, so the caller sees the account as not dormant.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Return isDormant
    End Function

    ''' <summary>
    ''' Puts the summary labels back to their starting state before a new generation run: counts and
    ''' totals become "0", the document number becomes blank and the mode label is hidden.
    ''' </summary>
    Private Sub ResetValues()
        With Me
            ' These labels are set to the text "0" rather than left blank, so they read as zero
            ' totals until they are filled again.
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
        End With
        id = ""
    End Sub

End Class
