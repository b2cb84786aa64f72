' Measures one account register's balance in one GL account (idgl4) from posted transaction
' details, and handles the form's setup, reset, printing, button styling and expense-account list.
' Each balance function first sums every posted credit minus debit up to the last day of the month
' before FirstMonth_EndDate to get an opening balance. It then replays the period's rows in date
' order to find the lowest non-negative running balance or a day-weighted average balance.
' CheckDormant only tests whether a month has any posted row. Every query shares the form fields
' myCommand, myAdapter, myDataFunction and myReader, so each method clears the parameters and the
' table before reuse, and the load handler must attach myConn before any query runs. Errors are
' shown in a message box, and the function then returns whatever value it held when the error
' occurred.
Imports MySql.Data.MySqlClient

Partial Public Class frmDividendPatRef_Distribute2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the lowest non-negative running balance within the month of FirstMonth_EndDate,
    ''' starting from the opening balance; returns 0 when the opening balance is zero or negative.
    ''' </summary>
    Private Function GetLowestBalance(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate) As Double
        GetLowestBalance = 0
        Try
            Dim sBal As Double = 0
            Dim lowest_total As Double = 0
            Dim Temp_EndDate As Date
            Dim Actual_AvERage_EndDate As String = ""
            Dim bal As String

            ' Subtracting the day-of-month gives the last day of the previous month, e.g.
            ' 2023-03-31 minus 31 days gives 2023-02-28, the cut-off for the opening balance.
            Temp_EndDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Actual_AvERage_EndDate = Format(Temp_EndDate, "yyyy-MM-dd")

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmEndDate", Actual_AvERage_EndDate)
            ' The WHERE clause tests columns of t and tl, so detail rows without a matching tran
            ' or trandet_account row are excluded even though the joins are LEFT joins. With no
            ' matching rows, SUM yields NULL rather than 0.
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                                    "AND td.idgl4=@prmIdGl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND t.doc_date <= @prmEndDate "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    ' A NULL sum becomes an empty string through ToString, so it is skipped and
                    ' the opening balance stays 0.
                    bal = .Rows(0).Item("balance").ToString & ""
                    If bal <> "" Then
                        GetLowestBalance = GetLowestBalance + CDbl(bal)
                    End If
                End If
            End With
            ' A zero or negative opening balance returns 0 at once, even if the month's later
            ' deposits would raise the balance.
            If GetLowestBalance <= 0 Then
                GetLowestBalance = 0
                Exit Function
            Else
                lowest_total = GetLowestBalance
                sBal = GetLowestBalance
            End If


            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmMonth", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@prmYear", Year(FirstMonth_EndDate))
            ' Ordering by doc_date and then last_update replays same-day rows in update order,
            ' which decides the running balance after each row.
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                               "AND td.idgl4=@prmIdGl4 " & _
                               "AND t.posted='1' " & _
                               "AND month(t.doc_date) =@prmMonth " & _
                                "AND year(t.doc_date) =@prmYear " & _
                               "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction

                If .Rows.Count > 0 Then
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    Dim blnIs_First As Boolean = True
                    For i As Integer = 0 To .Rows.Count - 1
                        ' A NULL debit or credit gives an empty string and CDbl raises an error;
                        ' the catch block then leaves the opening balance as the result.
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)

                        ' The running balance keeps every row's amount, including rows that drive
                        ' it negative, so later rows build on the true balance.
                        sBal += credit - debit

                        If blnIs_First = True Then
                            ' Negative running balances never become the lowest. Example: opening
                            ' 1000, then -300, -900, +200 gives 700 (lowest 700), -200 (skipped),
                            ' 0 (lowest 0), so the result is 0.
                            If sBal < 0 Then

                                Continue For
                            Else
                                If lowest_total > sBal Then

                                    lowest_total = sBal
                                End If
                                blnIs_First = False
                            End If
                        Else
                            If sBal < 0 Then

                                Continue For
                            Else
                                If lowest_total > sBal Then

                                    lowest_total = sBal
                                End If
                            End If
                        End If
                    Next

                    ' Reached only when the month has rows; with none, the opening balance
                    ' assigned earlier is returned.
                    GetLowestBalance = lowest_total

                End If
            End With

        Catch ex As Exception
            ' The function returns the value it held before the error: 0, or the opening balance
            ' once that was computed.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Returns the average daily balance across the months from FirstMonth_EndDate to
    ''' Quarterly_EndDate, starting from the opening balance of the first month.
    ''' </summary>
    Private Function GetAverageDailyBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double

        GetAverageDailyBalance_Quarterly = 0

        Try

            Dim average_total As Double
            Dim day_total As Integer = 0
            Dim Temp_EndDate As Date
            Dim Actual_AvERage_EndDate As String = ""
            Dim bal As String

            ' Same cut-off as in GetLowestBalance: the last day of the month before
            ' FirstMonth_EndDate. It is also the base date for counting the opening balance's
            ' days.
            Temp_EndDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Actual_AvERage_EndDate = Format(Temp_EndDate, "yyyy-MM-dd")

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmEndDate", Actual_AvERage_EndDate)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                                    "AND td.idgl4=@prmIdGl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND t.doc_date <= @prmEndDate "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    bal = .Rows(0).Item("balance").ToString & ""
                    If bal <> "" Then
                        GetAverageDailyBalance_Quarterly = GetAverageDailyBalance_Quarterly + CDbl(bal)
                    End If
                End If
            End With
            ' Zero or negative opening balances return 0 without scanning the range.
            If GetAverageDailyBalance_Quarterly <= 0 Then
                GetAverageDailyBalance_Quarterly = 0
                Exit Function
            End If


            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmFirstMonth", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@prmFirstYear", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@prmLastMonth", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@prmLastYear", Year(Quarterly_EndDate))
            ' Months and years are combined into one month count, so the range may cross a year
            ' end.
            myCommand.CommandText = "SELECT t.doc_date, td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                                       "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                                       "AND td.idgl4=@prmIdGl4 " & _
                                       "AND t.posted='1' " & _
                                       "AND year(t.doc_date) * 12 + month(t.doc_date) >= @prmFirstYear * 12 + @prmFirstMonth " & _
                                       "AND year(t.doc_date) * 12 + month(t.doc_date) <= @prmLastYear * 12 + @prmLastMonth " & _
                                       "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    ' bal2 starts at the opening balance and becomes the running balance as rows
                    ' are applied.
                    Dim bal2 As Double = GetAverageDailyBalance_Quarterly
                    ' The opening balance is held from the 1st of the first month to the day before
                    ' the first row.
                    day_total = DateDiff("d", Temp_EndDate, .Rows(0).Item("doc_date")) - 1
                    ' Example: cut-off 31 Dec and first row on 10 Jan give DateDiff 10, minus 1 =
                    ' 9 days weighted by the opening balance.
                    average_total = bal2 * day_total

                    For ii As Integer = 0 To .Rows.Count - 1
                        ' CDbl is applied to the raw value, so a NULL debit or credit raises an
                        ' error and the catch block leaves the opening balance as the result.
                        debit = CDbl(.Rows(ii).Item("debit"))
                        credit = CDbl(.Rows(ii).Item("credit"))
                        ' DateSerial rolls month 13 over to January of the next year, so a
                        ' December Quarterly_EndDate still ends on the following 1 January.
                        ' DateDiff with "d" counts calendar days.
                        Dim days As Integer = DateDiff("d", .Rows(ii).Item("doc_date"), If(ii < .Rows.Count - 1, .Rows(ii + 1).Item("doc_date"), DateSerial(Year(Quarterly_EndDate), Month(Quarterly_EndDate) + 1, 1)))

                        bal2 += credit - debit

                        ' Each row with a non-negative balance counts for the days it is held:
                        ' until the next row's day (0 days for an earlier row of the same day), the
                        ' last one to the end of the month of Quarterly_EndDate. Example: opening
                        ' 1000 with +500 on 31 March, January to March: (1000 x 89 + 1500) / 90 =
                        ' 1005.56.
                        If bal2 < 0 Then
                            Continue For
                        Else
                            ' Days after a row that leaves a negative balance are left out of both
                            ' the weighted total and day_total. The average therefore covers only
                            ' the opening days and the days with a non-negative balance.
                            average_total = average_total + bal2 * days

                            day_total = day_total + days
                        End If


                    Next

                    ' If every row left a negative balance, the average is 0. With no rows in
                    ' range, this line is not reached and the opening balance is returned.
                    GetAverageDailyBalance_Quarterly = If(day_total > 0, average_total / day_total, 0)

                End If

            End With


        Catch ex As Exception
            ' The function returns the value it held before the error: 0, or the opening balance
            ' once that was computed.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function

    ''' <summary>
    ''' Works like GetLowestBalance, but the replay covers every month from FirstMonth_EndDate
    ''' through Quarterly_EndDate instead of one month.
    ''' </summary>
    Private Function GetLowestBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double

        GetLowestBalance_Quarterly = 0

        Try

            Dim sBal As Double = 0
            Dim lowest_total As Double = 0
            Dim Temp_EndDate As Date
            Dim Actual_AvERage_EndDate As String = ""
            Dim bal As String

            Temp_EndDate = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Actual_AvERage_EndDate = Format(Temp_EndDate, "yyyy-MM-dd")

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmEndDate", Actual_AvERage_EndDate)
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                                    "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                                    "AND td.idgl4=@prmIdGl4 " & _
                                    "AND t.posted='1' " & _
                                    "AND t.doc_date <= @prmEndDate "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    bal = .Rows(0).Item("balance").ToString & ""
                    If bal <> "" Then
                        GetLowestBalance_Quarterly = GetLowestBalance_Quarterly + CDbl(bal)
                    End If
                End If
            End With
            If GetLowestBalance_Quarterly <= 0 Then
                GetLowestBalance_Quarterly = 0
                Exit Function
            Else
                lowest_total = GetLowestBalance_Quarterly
                sBal = GetLowestBalance_Quarterly
            End If


            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmFirstMonth", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@prmFirstYear", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@prmLastMonth", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@prmLastYear", Year(Quarterly_EndDate))
            ' The month-count test spans year ends. For November 2023 to January 2024 the bounds
            ' are 2023*12+11 = 24287 and 2024*12+1 = 24289, so December (24288) is included.
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                               "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                               "AND td.idgl4=@prmIdGl4 " & _
                               "AND t.posted='1' " & _
                               "AND year(t.doc_date) * 12 + month(t.doc_date) >= @prmFirstYear * 12 + @prmFirstMonth " & _
                               "AND year(t.doc_date) * 12 + month(t.doc_date) <= @prmLastYear * 12 + @prmLastMonth " & _
                               "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction

                If .Rows.Count > 0 Then
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    Dim blnIs_First As Boolean = True
                    For i As Integer = 0 To .Rows.Count - 1
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)

                        ' Negative amounts still change sBal; only the comparison below skips
                        ' negative balances.
                        sBal += credit - debit

                        If blnIs_First = True Then
                            If sBal < 0 Then

                                Continue For
                            Else
                                If lowest_total > sBal Then

                                    lowest_total = sBal
                                End If
                                blnIs_First = False
                            End If
                        Else
                            If sBal < 0 Then

                                Continue For
                            Else
                                If lowest_total > sBal Then

                                    lowest_total = sBal
                                End If
                            End If
                        End If
                    Next

                    ' With no rows in the range this line is not reached, and the opening balance
                    ' is returned.
                    GetLowestBalance_Quarterly = lowest_total

                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the account register has no posted row in this GL account during the month
    ''' and year of dAge_Enddate. Amounts are not examined, so offsetting rows still count as
    ''' activity.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        CheckDormant = False
        Try
            Dim idx As Integer = 0
            Dim haveTran As Integer = 0
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdAccountRegister", idaccount_register)
            myCommand.Parameters.AddWithValue("@prmIdGl4", idgl4)
            myCommand.Parameters.AddWithValue("@prmMonth", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@prmYear", Year(dAge_Enddate))
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                              "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@prmIdAccountRegister " & _
                              "AND td.idgl4=@prmIdGl4 " & _
                              "AND t.posted='1' " & _
                               "AND month(t.doc_date) =@prmMonth " & _
                               "AND year(t.doc_date) =@prmYear " & _
                              "ORDER BY t.doc_date, t.last_update "
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                ' Any returned row, even one with zero amounts, leaves the result False.
                If .Rows.Count <= 0 Then
                    CheckDormant = True

                End If
            End With

        Catch ex As Exception
            ' On an error the result stays False, so a failed query reports the account as not
            ' dormant.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function
#Region "FORM FUNTIONS"
    ''' <summary>
    ''' Clears the totals, the document number and the mode label, and empties id, restoring the
    ''' form's blank state.
    ''' </summary>
    Private Sub ResetValues()
        With Me
            .lblTotalDividend.Text = "0"
            .lblTotalPatref.Text = "0"
            .lblNumberItems.Text = "0"
            .lblDocNumber.Text = ""
            .lblMode.Visible = False
            id = ""
        End With
    End Sub
#End Region

#Region "BUTTONS AND MENUS CLICKED"

    Private Sub frmAging_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        With Me
            ' Every query in the form runs through myCommand, so the connection must be attached
            ' before any FillData call below.
            myCommand.Connection = myConn
            .dtMonthEndDate.CustomFormat = "MMMM yyyy"
            .dtPostingDate.CustomFormat = "MMM dd, yyyy"
            ResetValues()
            FillData_ClientType()
            FillData_NoMortuary()
            FillData_Accounts()
            FillData_Accounts2()

            FillData_Accounts3()
            FillData_Accounts4()
            FillData_Dividend_Payable()
            FillData_PatRef_Payable()
            If .cboPatRefPayable.Items.Count > 0 Then
                ' The index stored in My.Settings must lie within the range of the filled list, or
                ' setting SelectedIndex raises an error that is not caught here.
                .cboPatRefPayable.SelectedIndex = My.Settings.SavingsDeposit
            End If

            If .cboShare1.Items.Count > 0 Then
                .cboShare1.SelectedIndex = My.Settings.InterestExpense
            End If
            .myAdapterTran = CreateAdapterCommands_Tran()
            ' CommandTimeout is in seconds, so transaction queries through this adapter may run up
            ' to ten minutes.
            .myAdapterTran.SelectCommand.CommandTimeout = 600

        End With

    End Sub
    ''' <summary>
    ''' Opens the report over this form's grid, or brings an already open copy to the front.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        For Each f As Form In My.Forms.MDIParent1.MdiChildren
            ' An open report is found only by its window title, so the report form must keep
            ' exactly this text for the check to work.
            If f.Text = "Distribute Dividend-PatRef Report 2" Then 'check if form is already open
                f.BringToFront()
                Exit Sub
            End If
        Next
        'Else open form
        Dim frmDist As New frmReportDistribute_DividendPatRef2
        ' The report receives this form's grid object through dgv_distribute_pass rather than a
        ' fresh query.
        frmDist.dgv_distribute_pass = Me.dgvData
        frmDist.MdiParent = My.Forms.MDIParent1
        frmDist.Show()
        frmDist.Focus()

    End Sub
#End Region

#Region "FUNCTIONS"

    ''' <summary>
    ''' Returns the database server's current time as "MM-dd-yyyy HH:mm:ss", or an empty string when
    ''' no row comes back or the query fails.
    ''' </summary>
    Private Function GetServerDateTime() As String
        GetServerDateTime = ""
        Try
            ' Any parameters left on myCommand by earlier calls stay attached, but this query uses
            ' none.
            myCommand.CommandText = "SELECT now()"
            myReader = myCommand.ExecuteReader

            myReader.Read()
            If myReader.HasRows Then
                ' MySQL names the result column after the expression, so the ordinal is looked up
                ' by the text "now()".
                GetServerDateTime = UCase(Format(myReader.GetValue(myReader.GetOrdinal("now()")), "MM-dd-yyyy HH:mm:ss"))
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        Finally
            ' The reader must be closed because a MySQL connection allows only one open data
            ' reader, and later queries share myCommand's connection.
            If myReader.IsClosed = False Then myReader.Close()

        End Try
    End Function

    ''' <summary>
    ''' Applies the flat style only to buttons placed directly on the form; buttons inside panels or
    ''' group boxes are in those containers' Controls and stay unchanged.
    ''' </summary>
    Private Sub SetButton()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is Button Then
                Dim b As Button = CType(ctl, Button)
                With b
                    .BackColor = Color.WhiteSmoke
                    .FlatStyle = FlatStyle.Flat
                    .Height = 28
                    .FlatAppearance.MouseOverBackColor = Color.LightSteelBlue
                    .FlatAppearance.BorderSize = 1
                    .FlatAppearance.BorderColor = Color.Gray

                End With
            End If
        Next
    End Sub

#End Region

    'get interest expense
    Private Sub GetInterestExpense()
        ' Fills cboShare1 with the project's debit-side, non-subsidiary GL accounts as
        ' "name-code", sorted by name, and fills idInterestExpenseArray in step so that combo
        ' index i holds the id at array index i.
        Dim cnt As Integer = 0
        Try
            cboShare1.Items.Clear()
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@prmIdProject", ProjectID)
            myCommand.CommandText = "SELECT count(*) as totalgroup FROM gl4 g where g.debit=1 AND g.subsidiary='0' " &
                 "AND g.idproject=@prmIdProject"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                Dim totalitems As Integer = 0
                myReader.Read()
                totalitems = myReader.GetValue(myReader.GetOrdinal("totalgroup"))
                ' ReDim with an upper bound of totalitems gives totalitems + 1 slots (0 to
                ' totalitems), one more than the rows stored.
                ReDim idInterestExpenseArray(totalitems)
            End If
            ' The first reader has to be closed before the second ExecuteReader on the same
            ' connection. The @prmIdProject parameter stays set and is reused.
            myReader.Close()

            myCommand.CommandText = "SELECT idgl4, gl4_name, gl4_code FROM gl4 g where g.debit=1 AND g.subsidiary='0' " &
                      "AND g.idproject=@prmIdProject ORDER BY g.gl4_name"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                While myReader.Read
                    idInterestExpenseArray(cnt) = myReader.GetValue(myReader.GetOrdinal("idgl4")) & ""
                    cboShare1.Items.Add(myReader.GetValue(myReader.GetOrdinal("gl4_name")) & "-" & myReader.GetValue(myReader.GetOrdinal("gl4_code")) & "")
                    cnt = cnt + 1
                End While
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            If myReader.IsClosed = False Then myReader.Close()
        End Try
    End Sub

    Private Sub btnSelectDocument_Click(sender As Object, e As EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

End Class
