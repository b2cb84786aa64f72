' Helpers that the computing and posting code calls: group-box toggling, resetting the displayed
' totals, and balance queries against posted trandet rows, joined to tran and trandet_account and
' filtered by account register and GL account. Every query function reuses myCommand, myAdapter
' and myDataFunction, clearing the parameters and the table before each fill. Calls therefore run
' one at a time, and each call overwrites the rows of the one before. The lowest-balance functions
' start from the balance at the end of the previous month and keep the smallest non-negative
' running balance. CheckDormant looks only for the presence of rows, and GetTotalMonthlyBalance
' adds up end-of-day balances.
Imports MySql.Data.MySqlClient

' Members this form's code calls, as the other savings interest and adjustment generator forms have them.
Partial Public Class frmSavingsInterestNew

    ''' <summary>
    ''' Disables every control inside GroupBox1 and GroupBox2; EnableButtons turns them back on.
    ''' </summary>
    Private Sub DisableButtons()
        With Me
            .GroupBox1.Enabled = False
            .GroupBox2.Enabled = False
        End With
    End Sub

    Private Sub EnableButtons()
        With Me
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Sets every total and count label to "0", blanks the document number and hides lblMode.
    ''' Clearing id keeps a transaction key from a previous document from carrying over.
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
        End With
        id = ""
    End Sub

    ''' <summary>
    ''' Takes the opening balance, which is credits less debits of posted rows up to the last day of
    ''' the previous month, then runs through the month's rows in date order. It keeps the lowest
    ''' running balance that is not negative. Opening 1000, then +500 gives 1500, -1200 gives 300,
    ''' and -400 gives -100, which is skipped, so the result is 300. An error shows a message and
    ''' returns what was set so far.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double
        GetLowestBalance = 0.0
        Try
            Dim Daily_Balance As Double = 0
            Dim dFirst_Month_Start_Date As Date
            Dim Lowest_Balance As Double = 0
            Dim Out_FirstMonthEndDate As String = ""
            Dim PreviousMonth_EndDate As String
            ' Subtracting the day number always lands on the last day of the previous month; the
            ' 15th less 15 days and the 31st less 31 days both do.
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
                    ' A sum over no rows comes back as DBNull, which turns into "", so the result
                    ' stays 0. Otherwise the text is added to the Double by implicit conversion.
                    PreviousMonth_EndDate = .Rows(0).Item("balance").ToString & ""
                    If PreviousMonth_EndDate <> "" Then
                        GetLowestBalance = GetLowestBalance + PreviousMonth_EndDate
                    End If
                End If
            End With
            'if no beginning balance, exit calculation
            If GetLowestBalance <= 0 Then
                GetLowestBalance = 0
                Exit Function
            End If
            ' With no rows in the month, the opening balance is the result.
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
                    ' Both branches apply the same minimum rule to non-negative balances; the flag
                    ' only changes at the first non-negative balance.
                    For i As Integer = 0 To .Rows.Count - 1
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)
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
                    GetLowestBalance = Lowest_Balance
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the month and year of dAge_Enddate have no posted rows for the account.
    ''' Any row, even one with zero amounts, counts as activity. On an error it shows a message and
    ''' returns False.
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
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count <= 0 Then
                    isDormant = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Return isDormant
    End Function

    ''' <summary>
    ''' Works like GetLowestBalance but over every month from FirstMonth_EndDate's through
    ''' Quarterly_EndDate's. The opening balance is still taken at the end of the month before the
    ''' first one.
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
            Lowest_Balance = GetLowestBalance_Quarterly
            Daily_Balance = GetLowestBalance_Quarterly
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND (year(t.doc_date)*12+month(t.doc_date)) >=(@start_year*12+@start_month) " & _
            "AND (year(t.doc_date)*12+month(t.doc_date)) <=(@end_year*12+@end_month) " & _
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
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)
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
                    GetLowestBalance_Quarterly = Lowest_Balance
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function


    ''' <summary>
    ''' Sum of the account's end-of-day balances over the month of FirstMonth_EndDate: the balance
    ''' at the end of the previous month, moved by each day's credits less debits. Divided by the
    ''' days of the period it gives the average daily balance (as GetAverageDailyBalance does for one
    ''' month).
    ''' </summary>
    Private Function GetTotalMonthlyBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double
        ' Unlike the lowest-balance functions, these queries leave out cancelled transactions, and
        ' an opening balance of zero or less is kept rather than ending the calculation. In a
        ' 30-day month with an opening balance of 100 and +50 on day 10, days 1 to 9 add 900 and
        ' days 10 to 30 add 3150, for 4050. Divided by 30 that is 135. Errors show a message and
        ' return the total reached so far.
        Dim TotalDaysBalance As Double = 0
        Try
            Dim TotalDays As Integer = Date.DaysInMonth(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate))
            Dim previousDate As Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Dim daily_balance As Double = 0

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
            ' Appending "" passes the values as text, and a Nothing value becomes an empty string.
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            myCommand.Parameters.AddWithValue("@doc_date", Format(previousDate, "yyyy-MM-dd"))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myCommand.Parameters.Clear()
            ' A DBNull sum means no earlier posted rows, so the opening balance stays 0.
            If myDataFunction.Rows.Count > 0 AndAlso Not IsDBNull(myDataFunction.Rows(0).Item("balance")) Then
                daily_balance = CDbl(myDataFunction.Rows(0).Item("balance"))
            End If

            ' Each day's credits less debits of the month.
            Dim movement(TotalDays) As Double
            myCommand.CommandText = "" _
                  & "SELECT day(t.doc_date) as doc_day, sum(td.credit) - sum(td.debit) as movement FROM trandet td " _
                  & "LEFT JOIN tran t on t.idtran=td.idtran " _
                  & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                  & "WHERE tl.idaccount_register=@idaccount_register " _
                  & "AND td.idgl4=@idgl4 " _
                  & "AND t.posted='1' " _
                  & "AND t.cancelled='0' " _
                  & "AND month(t.doc_date) =@doc_month " _
                  & "AND year(t.doc_date) =@doc_year " _
                  & "GROUP BY day(t.doc_date)"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            myCommand.Parameters.AddWithValue("@doc_month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@doc_year", Year(FirstMonth_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myCommand.Parameters.Clear()
            For Each r As DataRow In myDataFunction.Rows
                If Not IsDBNull(r.Item("doc_day")) AndAlso Not IsDBNull(r.Item("movement")) Then
                    ' Grouping by day returns each day at most once; days with null values are
                    ' left at 0.
                    movement(CInt(r.Item("doc_day"))) += CDbl(r.Item("movement"))
                End If
            Next

            ' A day without rows keeps the previous balance and still adds it to the total. Each
            ' day's balance is rounded to two decimals before it is added.
            For d As Integer = 1 To TotalDays
                daily_balance = Math.Round(daily_balance + movement(d), 2)
                TotalDaysBalance = TotalDaysBalance + daily_balance
            Next
            TotalDaysBalance = Math.Round(TotalDaysBalance, 2)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
        Return TotalDaysBalance
    End Function

End Class
