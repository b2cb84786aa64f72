' Computes interest-base balances for one account register and GL account from posted transaction
' lines in MySQL: a daily-average balance over one month, a lowest balance over one month, and a
' daily-average balance over a span of months. Each function takes the same two steps. First it
' sums credit minus debit up to the last day of the month before FirstMonth_EndDate to get an
' opening balance, and stops with 0 if that is not positive. Then it walks that period's entries
' in date order, keeping a running balance. All three share one command, one adapter and one
' result table, so each query clears the parameters and the table before it runs.
Imports MySql.Data.MySqlClient
Imports MySql.Data

Partial Public Class frmSavingsInterest3
    Inherits Form


    ''' <summary>
    ''' Returns the average daily balance in the month of FirstMonth_EndDate, starting from the
    ''' balance at the end of the previous month. A non-positive opening balance gives 0.
    ''' </summary>
    Private Function GetAverageDailyBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double
        Dim Balance As Double = 0.0
        Dim Ctr As Integer
        Dim k As Integer
        Dim strDate As String
        Dim FirstMonthEndDate As Date
        Dim Amount As String
        Dim Deposit As Double
        Dim Withdrawal As Double
        Dim MonthBalance As Double
        Dim Average As Double

        Try
            Ctr = 0
            strDate = ""
            ' Subtracting the day of the month gives the last day of the previous month: 15 March
            ' 2024 minus 15 days is 29 February 2024. The opening-balance query includes that
            ' date.
            FirstMonthEndDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            strDate = Format(FirstMonthEndDate, "yyyy-MM-dd")

            ' The command object is shared between the queries, so the old parameters must be
            ' cleared before new ones are added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@strDate", strDate)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " &
                                    "FROM trandet td " &
                                    "LEFT JOIN tran t on t.idtran=td.idtran " &
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                    "WHERE tl.idaccount_register=@idaccount_register " &
                                    "AND td.idgl4=@idgl4 " &
                                    "AND t.posted='1' " &
                                    "AND t.doc_date <= @strDate "
            ' Fill adds rows to whatever the table already holds, so the table is cleared first.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    ' A NULL sum becomes an empty string and is skipped, which leaves the opening
                    ' balance at 0. Otherwise the string is converted implicitly when added to the
                    ' Double.
                    Amount = .Rows(0).Item("balance").ToString & ""
                    If Amount <> "" Then
                        Balance = Balance + Amount
                    End If

                End If
            End With



            ' The function returns 0 here without running the month query, so accounts that are
            ' empty or overdrawn at the opening date get a 0 average.
            If Balance <= 0 Then
                Balance = 0.0
                Exit Function
            End If

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit " &
                                  "FROM trandet td " &
                                  "LEFT JOIN tran t on t.idtran=td.idtran " &
                                  "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                  "WHERE tl.idaccount_register=@idaccount_register " &
                                  "AND td.idgl4=@idgl4 " &
                                  "AND t.posted='1' " &
                                  "AND month(t.doc_date) =@month " &
                                  "AND year(t.doc_date) =@year " &
                                  "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Deposit = 0.0
                    Withdrawal = 0.0
                    ' When the month has no entries, this block is skipped and the function
                    ' returns the opening balance unchanged.
                    MonthBalance = Balance
                    ' The opening balance is held from the 1st of the month to the day before the
                    ' first entry.
                    Ctr = DateDiff("d", FirstMonthEndDate, .Rows(0).Item("doc_date")) - 1
                    ' With a previous month end of 30 April and a first entry on 6 May, Ctr is 6 -
                    ' 1 = 5 days (1 to 5 May), so Average starts with five days of the opening
                    ' balance. A first entry on the 1st gives 0 days.
                    Average = MonthBalance * Ctr
                    For k = 0 To .Rows.Count - 1
                        ' Deposit takes the debit and Withdrawal the credit, so the running
                        ' balance moves by credit minus debit, the same sign as the
                        ' opening-balance query.
                        Deposit = .Rows(k).Item("debit")
                        Withdrawal = .Rows(k).Item("credit")
                        ' DateSerial treats month 13 as January of the next year, so a December
                        ' period ends on 1 January. Counting days up to that 1st includes the last
                        ' day of the month.
                        Dim days As Integer = DateDiff("d", .Rows(k).Item("doc_date"), If(k < .Rows.Count - 1, .Rows(k + 1).Item("doc_date"), DateSerial(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate) + 1, 1)))
                        MonthBalance = MonthBalance + (Withdrawal - Deposit)
                        ' A running balance below zero is left out of both the sum and the day
                        ' count. Each other one counts for the days it is held: until the next
                        ' entry's day (0 days for an earlier entry of the same day), the last one to
                        ' the month end. For example, opening 1000 with +500 on the 31st of a 31-day
                        ' month gives (1000 x 30 + 1500) / 31 = 1016.13.
                        If MonthBalance < 0 Then

                        Else
                            ' Example: opening 1000 in a 30-day month with +500 on the 11th gives
                            ' 1000 x 10 + 1500 x 20 = 40000 over 30 days, an average of 1333.33.
                            Average = Average + MonthBalance * days
                            Ctr = Ctr + days
                        End If

                    Next
                    ' Ctr stays 0 when the first entry falls on the 1st and every running balance
                    ' is negative. The guard returns 0 instead of dividing by zero.
                    If Ctr > 0 Then
                        Balance = Average / Ctr
                    Else
                        Balance = 0.0
                    End If
                End If
            End With
        Catch ex As Exception
            ' After an error the user sees a message box, and the function returns Balance as it
            ' stood: 0 or the opening balance, because the average is only assigned at the end.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
        Return Balance
    End Function
    ''' <summary>
    ''' Returns the smallest non-negative running balance in the month of FirstMonth_EndDate,
    ''' counting the opening balance from the end of the previous month as the first candidate.
    ''' Running balances below zero are ignored, and a non-positive opening balance gives 0. A month
    ''' with no entries returns the opening balance.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double
        Dim Balance As Double = 0.0
        Dim sum As Double
        Dim lowestSum As Double
        Dim k As Integer
        Dim strDate As String
        Dim FirstMonthEndDate As Date
        Dim Amount As String
        Dim Deposit As Double
        Dim Withdrawal As Double
        Dim Begin1 As Boolean

        Try
            sum = 0.0
            lowestSum = 0.0

            strDate = ""
            ' The opening date and opening balance are found as in GetAverageDailyBalance.
            FirstMonthEndDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            strDate = Format(FirstMonthEndDate, "yyyy-MM-dd")

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@strDate", strDate)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " &
                                    "FROM trandet td " &
                                    "LEFT JOIN tran t on t.idtran=td.idtran " &
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                    "WHERE tl.idaccount_register=@idaccount_register " &
                                    "AND td.idgl4=@idgl4 " &
                                    "AND t.posted='1' " &
                                    "AND t.doc_date <= @strDate "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Amount = .Rows(0).Item("balance").ToString & ""
                    If Amount <> "" Then
                        Balance = Balance + Amount
                    End If

                End If
            End With
            If Balance <= 0 Then
                Balance = 0.0
                Exit Function
            End If


            ' Both the running sum and the minimum start at the opening balance, so the result can
            ' never exceed it.
            lowestSum = Balance
            sum = Balance
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@year", Year(FirstMonth_EndDate))
            ' Dates are not selected, but the ORDER BY still matters: the running sum must follow
            ' the entries in date order, and last_update breaks ties within a day.
            myCommand.CommandText = "SELECT td.credit, td.debit " &
                                  "FROM trandet td " &
                                  "LEFT JOIN tran t on t.idtran=td.idtran " &
                                  "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                  "WHERE tl.idaccount_register=@idaccount_register " &
                                  "AND td.idgl4=@idgl4 " &
                                  "AND t.posted='1' " &
                                  "AND month(t.doc_date) =@month " &
                                  "AND year(t.doc_date) =@year " &
                                  "ORDER BY t.doc_date, t.last_update "

            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Deposit = 0.0
                    Withdrawal = 0.0
                    Begin1 = True

                    ' Example: opening 1000, then -300, -900 and +500 give running sums 700, -200
                    ' and 300. The -200 is skipped, so the result is 300.
                    For k = 0 To .Rows.Count - 1
                        Deposit = .Rows(k).Item("debit").ToString
                        Withdrawal = .Rows(k).Item("credit").ToString

                        ' The running balance moves by credit minus debit, matching the
                        ' opening-balance query.
                        sum = sum + (Withdrawal - Deposit)
                        ' Both branches keep the minimum of the non-negative running sums in the
                        ' same way. Begin1 only records whether a non-negative sum has been seen
                        ' yet.
                        If Begin1 Then
                            If sum < 0 Then

                            Else
                                If lowestSum > sum Then
                                    lowestSum = sum
                                End If

                                Begin1 = False
                            End If

                        Else
                            If sum < 0 Then

                            Else
                                If lowestSum > sum Then
                                    lowestSum = sum
                                End If
                            End If
                        End If
                    Next
                    ' The minimum replaces the opening balance only when the period has entries.
                    Balance = lowestSum
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
        Return Balance
    End Function
    ''' <summary>
    ''' Like GetAverageDailyBalance, but averages from the 1st of FirstMonth_EndDate's month through
    ''' the end of Quarterly_EndDate's month. The opening balance and the zero cases follow the same
    ''' rules.
    ''' </summary>
    Private Function GetAverageDailyBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double
        Dim Balance As Double = 0.0
        Dim Ctr As Integer
        Dim k As Integer
        Dim strDate As String
        Dim FirstMonthEndDate As Date
        Dim Amount As String
        Dim Deposit As Double
        Dim Withdrawal As Double
        Dim MonthBalance As Double
        Dim Average As Double

        Try
            Ctr = 0
            strDate = ""
            ' The opening balance is taken as of the last day of the month before the first month
            ' of the span.
            FirstMonthEndDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            strDate = Format(FirstMonthEndDate, "yyyy-MM-dd")

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@strDate", strDate)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance " &
                                    "FROM trandet td " &
                                    "LEFT JOIN tran t on t.idtran=td.idtran " &
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                    "WHERE tl.idaccount_register=@idaccount_register " &
                                    "AND td.idgl4=@idgl4 " &
                                    "AND t.posted='1' " &
                                    "AND t.doc_date <= @strDate "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Amount = .Rows(0).Item("balance").ToString & ""
                    If Amount <> "" Then
                        Balance = Balance + Amount
                    End If

                End If
            End With



            If Balance <= 0 Then
                Balance = 0.0
                Exit Function
            End If

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Year and month are combined into one month count. An entry qualifies when its year
            ' and month lie between firstYear/firstMonth and lastYear/lastMonth.
            myCommand.Parameters.AddWithValue("@firstMonth", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@firstYear", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@lastMonth", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@lastYear", Year(Quarterly_EndDate))
            ' With a span from November 2023 to January 2024, the bounds are 2023*12+11 = 24287
            ' and 2024*12+1 = 24289. A December 2023 entry (24288) is included even though the
            ' span crosses a year.
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit " &
                                  "FROM trandet td " &
                                  "LEFT JOIN tran t on t.idtran=td.idtran " &
                                  "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " &
                                  "WHERE tl.idaccount_register=@idaccount_register " &
                                  "AND td.idgl4=@idgl4 " &
                                  "AND t.posted='1' " &
                                  "AND (year(t.doc_date)*12+month(t.doc_date)) >=(@firstYear*12+@firstMonth) " &
                                  "AND (year(t.doc_date)*12+month(t.doc_date)) <=(@lastYear*12+@lastMonth) " &
                                  "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Deposit = 0.0
                    Withdrawal = 0.0
                    MonthBalance = Balance
                    ' The opening balance counts from the 1st of the first month up to the day
                    ' before the first entry, even when that entry falls in a later month of the
                    ' span.
                    Ctr = DateDiff("d", FirstMonthEndDate, .Rows(0).Item("doc_date")) - 1
                    Average = MonthBalance * Ctr
                    ' Example over January to March 2023 (90 days): opening 1000 and +900 on 1
                    ' February give 31 days at 1000 and 59 days at 1900, so (31000 + 112100) / 90
                    ' = 1590.
                    For k = 0 To .Rows.Count - 1
                        Deposit = .Rows(k).Item("debit")
                        Withdrawal = .Rows(k).Item("credit")
                        ' The last balance is held to the end of the month of Quarterly_EndDate.
                        Dim days As Integer = DateDiff("d", .Rows(k).Item("doc_date"), If(k < .Rows.Count - 1, .Rows(k + 1).Item("doc_date"), DateSerial(Year(Quarterly_EndDate), Month(Quarterly_EndDate) + 1, 1)))
                        ' Days with a negative running balance are left out of both Average and
                        ' Ctr. The result is therefore an average over the non-negative days only.
                        MonthBalance = MonthBalance + (Withdrawal - Deposit)
                        If MonthBalance < 0 Then

                        Else
                            Average = Average + MonthBalance * days
                            Ctr = Ctr + days
                        End If

                    Next
                    ' A zero day count gives 0 rather than a division by zero.
                    If Ctr > 0 Then
                        Balance = Average / Ctr
                    Else
                        Balance = 0.0
                    End If
                End If
            End With
        Catch ex As Exception
            ' After an error, the function returns 0 or the opening balance, whichever Balance
            ' held when the error occurred.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
        Return Balance
    End Function
End Class
