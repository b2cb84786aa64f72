' Builds a per-project income report for the current period and the same month one year earlier.
' FillData and FillData_LastYear each query account totals for ten project slots up to the chosen
' month end. They also fill per-slot arrays with net surplus, reserve, unrealized balance and
' annualized figures. The ProcessData_ methods read those datasets, turn each account's debit and
' credit sums into a signed amount scaled by 0.000001, append rows to the BalanceSheet table of
' myDataSetProcessed, and add their slot's figures to running totals. FillData clears
' BalanceSheet, so it must run before any method that adds rows, and each ProcessData_ method
' needs its dataset filled first.
Partial Public Class frmReportIncomeSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Heading list for the report: each row supplies gl1_name and consolidated_title, and
    ''' ProcessData_Title turns every row into one title row.
    ''' </summary>
    Dim dtConsolidated As DataTable
    ''' <summary>
    ''' Maps accounts to headings. The ProcessData_ methods look up rows by idgl4 and take gl1_name
    ''' and consolidated_title from the first match.
    ''' </summary>
    Dim dtConsolidated_Detail As DataTable
    Dim EndMonthDate_Report As Date
    ''' <summary>
    ''' Project ids in report order. Slot n of every per-project array and dataset belongs to
    ''' project_id_array(n), and both fill methods read slots 0 to 9.
    ''' </summary>
    Dim project_id_array As Integer()
    ''' <summary>
    ''' Output dataset. Its BalanceSheet table collects the title rows and account rows for both
    ''' years, and FillData clears it at the start of a run.
    ''' </summary>
    Dim myDataSetProcessed As dsBalanceSheetConsolidated
    ''' <summary>
    ''' Shared by both fill methods. Each project iteration overwrites CommandText, clears and
    ''' re-adds the parameters, and reassigns the adapter's SelectCommand, so no parameters carry
    ''' over from one query to the next.
    ''' </summary>
    Dim myCommand As MySql.Data.MySqlClient.MySqlCommand
    Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' Current-year result sets, one per slot: dsProject1 holds slot 0 and dsProject10 holds slot
    ''' 9. FillData gives each one table, named project1 to project10.
    ''' </summary>
    Dim dsProject1, dsProject2, dsProject3, dsProject4, dsProject5 As DataSet
    Dim dsProject6, dsProject7, dsProject8, dsProject9, dsProject10 As DataSet
    ''' <summary>
    ''' Year-earlier result sets with the same slot layout and the same table names project1 to
    ''' project10.
    ''' </summary>
    Dim dsProject1_Last, dsProject2_Last, dsProject3_Last, dsProject4_Last, dsProject5_Last As DataSet
    Dim dsProject6_Last, dsProject7_Last, dsProject8_Last, dsProject9_Last, dsProject10_Last As DataSet

    ''' <summary>
    ''' Per-slot figures indexed 0 to 9, matching project_id_array. Each _Total field is a running
    ''' sum that the ProcessData_ methods add to, and the _Last variants hold the year-earlier run.
    ''' </summary>
    Dim ProjectNetSurplus() As Decimal
    Dim ProjectNetSurplus_Total As Decimal
    Dim ProjectNetSurplus_Last() As Decimal
    Dim ProjectNetSurplus_Last_Total As Decimal

    ''' <summary>
    ''' Per-slot flag. When True, the reserve is NumericUpDownGRFPercent percent of that slot's net
    ''' surplus; otherwise the reserve is zero. The same flags are used for both years.
    ''' </summary>
    Dim GRF_Value() As Boolean
    Dim GRF_Current_YTD_Balance() As Decimal
    Dim GRF_Current_YTD_Balance_Total As Decimal
    Dim GRF_Current_YTD_Balance_Last() As Decimal
    Dim GRF_Current_YTD_Balance_Last_Total As Decimal

    Dim NetAfterGRF() As Decimal
    Dim NetAfterGRF_Total As Decimal
    Dim NetAfterGRF_Last() As Decimal
    Dim NetAfterGRF_Last_Total As Decimal

    ''' <summary>
    ''' Per-slot value passed together with the project id to Get_Net_Unrealized_Balance and
    ''' Get_Net_Unrealized_Balance_Last.
    ''' </summary>
    Dim Unrealized_Id() As String
    Dim Net_Unrealized_Current_YTD_Balance() As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Total As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Last() As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Last_Total As Decimal


    Dim NetAfterUnrealized() As Decimal
    Dim NetAfterUnrealized_Total As Decimal
    Dim NetAfterUnrealized_Last() As Decimal
    Dim NetAfterUnrealized_Last_Total As Decimal

    ''' <summary>
    ''' Twelve-month projection of NetAfterGRF per slot. NumberOfMonths is the divisor for both
    ''' years.
    ''' </summary>
    Dim Annualized() As Decimal
    Dim Annualized_Total As Decimal
    Dim Annualized_Last() As Decimal
    Dim Annualized_Last_Total As Decimal
    Dim NumberOfMonths As Integer

    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    ''' <summary>
    ''' Prints whatever ReportViewer1 currently shows, so a refresh is needed first for the report
    ''' to reflect new picker or percent values.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub frmPrintingCustomCV_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonRefresh.Focus()
    End Sub


    Private Sub FillData()
        Dim gl1_name As String
        Dim gl2_name As String
        Dim gl3_name As String
        Dim year, month As Integer
        Dim start_date As DateTime
        Dim end_month_date As DateTime
        Dim end_month_day As String
        ' Each project has its own Try inside the loop. A failure for one project shows a message,
        ' sets that project's figures to zero and moves on to the next project.
        Try
            year = 0
            month = 0
            ' Only the picker's year and month are used; its day and time play no part.
            year = DateAndTime.Year(DateTimePicker1.Value)
            month = DateAndTime.Month(DateTimePicker1.Value)
            ' Despite its name, start_date ends up as the last day of the chosen month: year,
            ' month and DaysInMonth are joined into a string and parsed by CDate, so February of a
            ' leap year gives day 29. This value is the upper bound for doc_date in the query.
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            start_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)
            Me.EndMonthDate_Report = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)
            ' AddMonths(-1) keeps the day number where it can. Stepping back from a 30-day month
            ' into a 31-day month leaves day 30, so the day is rebuilt from DaysInMonth to reach
            ' that month's real end.
            end_month_date = start_date.AddMonths(-1)
            year = DateAndTime.Year(end_month_date)
            month = DateAndTime.Month(end_month_date)
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            end_month_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)

            ' Removing the old tables makes Fill create a fresh table, so the ProcessData_ methods
            ' can read it as Tables(0). Without this step, Fill would add rows to the table left
            ' from the previous run.
            dsProject1.Tables.Clear()
            dsProject2.Tables.Clear()
            dsProject3.Tables.Clear()
            dsProject4.Tables.Clear()
            dsProject5.Tables.Clear()
            dsProject6.Tables.Clear()
            dsProject7.Tables.Clear()
            dsProject8.Tables.Clear()
            dsProject9.Tables.Clear()
            dsProject10.Tables.Clear()
            ' Clearing BalanceSheet here is the only reset of the report rows. FillData_LastYear
            ' does not clear it, so rows for both years end up in the same table.
            myDataSetProcessed.Tables("BalanceSheet").Clear()

            Dim project_idx_array As Integer
            ' Exactly ten projects are read. project_id_array and every per-project array must
            ' hold at least ten slots, or indexing throws into a Catch.
            For project_idx_array = 0 To 9
                Try
                ' Sums debit and credit per account (idgl4) for one project. It counts only
                ' transactions marked posted and not cancelled, under top-level groups 4 or 5,
                ' dated up to start_date, and not of three document type ids. Both the transaction
                ' and the account must belong to the project. g.debit comes back per account and
                ' later sets the sign of the amount.
                myCommand.CommandText = "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, " & _
                        "g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit " & _
                        "from trandet td left join tran t on td.idtran=t.idtran " & _
                        "left join gl4 g on td.idgl4=g.idgl4 " & _
                        "left join gl3 g3 on g.idgl3=g3.idgl3 " & _
                        "left join gl2 g2 on g3.idgl2=g2.idgl2 " & _
                        "left join gl1 g1 on g2.idgl1=g1.idgl1 " & _
                        "left join doc_type dt on t.iddoc_type=dt.iddoc_type " & _
                        "where(t.idproject = @idproject) and " & _
                        "g.idproject = @idproject " & _
                        "and t.posted='1' and t.cancelled='0' " & _
                        "and (g1.idgl1=4 or g1.idgl1=5) " & _
                        "and (t.doc_date <= @doc_date " & _
                        "and t.iddoc_type <> '5' and t.iddoc_type <> '6' and t.iddoc_type <> '12') group by g.idgl4 order by g3.gl3_code_level"
                ' The command object is reused for all ten slots, so its parameters are cleared
                ' before adding them again. Otherwise the second project would add duplicate
                ' parameter names.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", CStr(project_id_array(project_idx_array)))
                ' The project id and the date are both sent as strings, the date in yyyy-MM-dd
                ' form.
                myCommand.Parameters.AddWithValue("@doc_date", Format(start_date, "yyyy-MM-dd"))
                myAdapter.SelectCommand = myCommand
                ' The slot index picks the dataset. An index outside 0 to 9 would fill nothing,
                ' but the loop never produces one.
                Select Case project_idx_array
                    Case 0
                        myAdapter.Fill(dsProject1, "project1")
                    Case 1
                        myAdapter.Fill(dsProject2, "project2")
                    Case 2
                        myAdapter.Fill(dsProject3, "project3")
                    Case 3
                        myAdapter.Fill(dsProject4, "project4")
                    Case 4
                        myAdapter.Fill(dsProject5, "project5")
                    Case 5
                        myAdapter.Fill(dsProject6, "project6")
                    Case 6
                        myAdapter.Fill(dsProject7, "project7")
                    Case 7
                        myAdapter.Fill(dsProject8, "project8")
                    Case 8
                        myAdapter.Fill(dsProject9, "project9")
                    Case 9
                        myAdapter.Fill(dsProject10, "project10")
                End Select

                ' The project id, not the slot index, is passed. The result is the base for every
                ' later figure in this slot.
                ProjectNetSurplus(project_idx_array) = Get_NetSurplus(project_id_array(project_idx_array))

                If (GRF_Value(project_idx_array) = True) Then
                    ' Example: a 20 percent setting and a net surplus of 500,000 give a reserve of
                    ' 100,000 and a NetAfterGRF of 400,000. The division works on the control's
                    ' Decimal value, so fractional percents are kept.
                    GRF_Current_YTD_Balance(project_idx_array) = NumericUpDownGRFPercent.Value / 100 * ProjectNetSurplus(project_idx_array)
                Else
                    GRF_Current_YTD_Balance(project_idx_array) = 0
                End If
                NetAfterGRF(project_idx_array) = ProjectNetSurplus(project_idx_array) - GRF_Current_YTD_Balance(project_idx_array)

                ' Example continued: an unrealized balance of -15,000 gives a NetAfterUnrealized
                ' of 385,000. The balance is added with whatever sign it comes back with.
                Net_Unrealized_Current_YTD_Balance(project_idx_array) = Get_Net_Unrealized_Balance(CStr(project_id_array(project_idx_array)), Unrealized_Id(project_idx_array))
                NetAfterUnrealized(project_idx_array) = NetAfterGRF(project_idx_array) + Net_Unrealized_Current_YTD_Balance(project_idx_array)

                ' Annualizes the net after the reserve, before unrealized balances are added.
                ' Example: 225,000 with NumberOfMonths = 9 gives 225,000 × 12 / 9 = 300,000. A
                ' NumberOfMonths of zero throws here, and the Catch below zeroes this project's
                ' figures.
                Annualized(project_idx_array) = (NetAfterGRF(project_idx_array) * 12) / NumberOfMonths
                Catch ex As Exception
                    ' Reports the error for this slot only. It then zeroes all six figures so the
                    ' ProcessData_ totals get zero instead of values left in the arrays from an
                    ' earlier run.
                    MsgBox(ex.Message)
                    ProjectNetSurplus(project_idx_array) = 0
                    GRF_Current_YTD_Balance(project_idx_array) = 0
                    NetAfterGRF(project_idx_array) = 0
                    Net_Unrealized_Current_YTD_Balance(project_idx_array) = 0
                    NetAfterUnrealized(project_idx_array) = 0
                    Annualized(project_idx_array) = 0
                End Try
            Next
        Catch ex As Exception
            ' Reached only for errors outside the per-project Try, such as the date steps or
            ' clearing a dataset that is Nothing. In that case the project loop does not run at
            ' all.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_LastYear()
        Dim gl1_name As String
        Dim gl2_name As String
        Dim gl3_name As String
        Dim year, month As Integer
        Dim start_date As DateTime
        Dim end_month_date As DateTime
        Dim end_month_day As String
        Try

            year = 0
            month = 0
            ' Same month one year back. DaysInMonth is worked out again for that year, so a month
            ' end of the 29th in February becomes the 28th when the earlier year is not a leap
            ' year.
            year = DateAndTime.Year(DateTimePicker1.Value) - 1
            month = DateAndTime.Month(DateTimePicker1.Value)
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            start_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)
            ' Year-earlier period end, kept on the form alongside EndMonthDate_Report.
            Me.LastYearMonthDate_Report = start_date

            end_month_date = start_date.AddMonths(-1)
            year = DateAndTime.Year(end_month_date)
            month = DateAndTime.Month(end_month_date)
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            end_month_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)

            ' Only the year-earlier datasets are reset here. BalanceSheet is left as it is, so the
            ' rows for both years share one table.
            dsProject1_Last.Tables.Clear()
            dsProject2_Last.Tables.Clear()
            dsProject3_Last.Tables.Clear()
            dsProject4_Last.Tables.Clear()
            dsProject5_Last.Tables.Clear()
            dsProject6_Last.Tables.Clear()
            dsProject7_Last.Tables.Clear()
            dsProject8_Last.Tables.Clear()
            dsProject9_Last.Tables.Clear()
            dsProject10_Last.Tables.Clear()

            Dim project_idx_array As Integer
            ' As in FillData, each project has its own Try: a failure zeroes that project only.
            For project_idx_array = 0 To 9
                Try
                ' Same query as in FillData; only the start_date bound, one year earlier, differs.
                myCommand.CommandText = "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, " & _
                        "g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit " & _
                        "from trandet td left join tran t on td.idtran=t.idtran " & _
                        "left join gl4 g on td.idgl4=g.idgl4 " & _
                        "left join gl3 g3 on g.idgl3=g3.idgl3 " & _
                        "left join gl2 g2 on g3.idgl2=g2.idgl2 " & _
                        "left join gl1 g1 on g2.idgl1=g1.idgl1 " & _
                        "left join doc_type dt on t.iddoc_type=dt.iddoc_type " & _
                        "where(t.idproject = @idproject) and " & _
                        "g.idproject = @idproject " & _
                        "and t.posted='1' and t.cancelled='0' " & _
                        "and (g1.idgl1=4 or g1.idgl1=5) " & _
                        "and (t.doc_date <= @doc_date " & _
                        "and t.iddoc_type <> '5' and t.iddoc_type <> '6' and t.iddoc_type <> '12') group by g.idgl4 order by g3.gl3_code_level"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", CStr(project_id_array(project_idx_array)))
                myCommand.Parameters.AddWithValue("@doc_date", Format(start_date, "yyyy-MM-dd"))
                myAdapter.SelectCommand = myCommand
                Select Case project_idx_array
                    Case 0
                        myAdapter.Fill(dsProject1_Last, "project1")
                    Case 1
                        myAdapter.Fill(dsProject2_Last, "project2")
                    Case 2
                        myAdapter.Fill(dsProject3_Last, "project3")
                    Case 3
                        myAdapter.Fill(dsProject4_Last, "project4")
                    Case 4
                        myAdapter.Fill(dsProject5_Last, "project5")
                    Case 5
                        myAdapter.Fill(dsProject6_Last, "project6")
                    Case 6
                        myAdapter.Fill(dsProject7_Last, "project7")
                    Case 7
                        myAdapter.Fill(dsProject8_Last, "project8")
                    Case 8
                        myAdapter.Fill(dsProject9_Last, "project9")
                    Case 9
                        myAdapter.Fill(dsProject10_Last, "project10")
                End Select

                ' The year-earlier net surplus uses the current NumericUpDownGRFPercent value and
                ' the same GRF_Value flags as the current year.
                ProjectNetSurplus_Last(project_idx_array) = Get_NetSurplus_LastYear(project_id_array(project_idx_array))

                If (GRF_Value(project_idx_array) = True) Then
                    GRF_Current_YTD_Balance_Last(project_idx_array) = NumericUpDownGRFPercent.Value / 100 * ProjectNetSurplus_Last(project_idx_array)
                Else
                    GRF_Current_YTD_Balance_Last(project_idx_array) = 0
                End If
                NetAfterGRF_Last(project_idx_array) = ProjectNetSurplus_Last(project_idx_array) - GRF_Current_YTD_Balance_Last(project_idx_array)

                Net_Unrealized_Current_YTD_Balance_Last(project_idx_array) = Get_Net_Unrealized_Balance_Last(CStr(project_id_array(project_idx_array)), Unrealized_Id(project_idx_array))
                NetAfterUnrealized_Last(project_idx_array) = NetAfterGRF_Last(project_idx_array) + Net_Unrealized_Current_YTD_Balance_Last(project_idx_array)

                ' Divides by the same NumberOfMonths as the current year, so a zero here also ends
                ' in the Catch that zeroes this slot.
                Annualized_Last(project_idx_array) = (NetAfterGRF_Last(project_idx_array) * 12) / NumberOfMonths
                Catch ex As Exception
                    ' Zeroes the six year-earlier figures for this slot only; the other slots keep
                    ' their results.
                    MsgBox(ex.Message)
                    ProjectNetSurplus_Last(project_idx_array) = 0
                    GRF_Current_YTD_Balance_Last(project_idx_array) = 0
                    NetAfterGRF_Last(project_idx_array) = 0
                    Net_Unrealized_Current_YTD_Balance_Last(project_idx_array) = 0
                    NetAfterUnrealized_Last(project_idx_array) = 0
                    Annualized_Last(project_idx_array) = 0
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row per heading in dtConsolidated, with gl1_name and the consolidated title in
    ''' gl3_name and no amounts, so every heading has a row even when no account posts to it.
    ''' </summary>
    Private Sub ProcessData_Title()

        Dim tableAccountTitle As DataTable
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            ' tableAccountTitle refers to the same DataTable object as dtConsolidated, not a copy.
            tableAccountTitle = dtConsolidated
            With tableAccountTitle
                If .Rows.Count > 0 Then
                    ' An empty table adds nothing. A dtConsolidated that is Nothing throws, and
                    ' the Catch reports it.
                    For i = 0 To .Rows.Count - 1
                        rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                        rowBalanceSheet("gl1_name") = .Rows(i).Item("gl1_name")
                        rowBalanceSheet("gl3_name") = .Rows(i).Item("consolidated_title")
                        myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Turns slot 0's account totals into report rows and adds slot 0's figures to the running
    ''' totals. column_position picks the project column, 1 to 10. Any other value still adds the
    ''' rows with total_amount set, but leaves every project column empty.
    ''' </summary>
    Private Sub ProcessData_Project1(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Tables(0) is the project1 table FillData created. If the query for this slot failed
            ' before Fill, the dataset has no tables, this line throws, and the Catch reports it
            ' without adding any rows or totals.
            myTable = dsProject1.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The account's debit flag sets the sign: debit accounts give debit minus
                        ' credit, all others credit minus debit. A DBNull in any of these columns
                        ' throws, and the Catch then skips the remaining rows and the totals.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Scales by 0.000001 and rounds to six decimals. Example: a debit account
                        ' with debit 2,500,000 and credit 500,000 nets 2,000,000 and becomes 2.0.
                        ' A net of 0.4 becomes 0.0000004, rounds to 0, and the account is skipped.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' idgl4 is quoted as text in the filter expression, and only the first
                            ' match is used. An account with no row in dtConsolidated_Detail is
                            ' left out of the report even when its amount is not zero.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Each account gets its own row with the amount in both
                                ' total_amount and its project column, so several rows can carry
                                ' the same gl3_name heading.
                                rowBalanceSheet("total_amount") = total_amount
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Totals are added only when the table has rows, so a slot whose query
                    ' returned nothing adds none of its figures, even if its net surplus is not
                    ' zero. The totals are not reset here, so calling this twice without resetting
                    ' them counts slot 0 twice.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(0)
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(0)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(0)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(0)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(0)
                    Annualized_Total = Annualized_Total + Annualized(0)

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Year-earlier counterpart of ProcessData_Project1. It uses the same sign, scaling and heading
    ''' lookup, but writes only total_amount_last and no project column, and adds slot 0's _Last
    ''' figures to the _Last totals.
    ''' </summary>
    Private Sub ProcessData_Project1_Last()
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the table FillData_LastYear created. A dataset with no tables throws here, and
            ' no rows or totals are added.
            myTable = dsProject1_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Year-earlier amounts go into rows of their own in BalanceSheet,
                                ' separate from the current-year rows, with no total_amount value.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' As in the current-year method, these sums are added only when the table has
                    ' rows and are never reset here.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(0)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(0)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(0)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(0)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(0)
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(0)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData_Project1, but for slot 1: it reads dsProject2 and adds index 1 of
    ''' each array to the totals. column_position alone picks the output column, so the slot and the
    ''' column number need not match.
    ''' </summary>
    Private Sub ProcessData_Project2(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Tables(0) is the project2 table from FillData. If that fill failed, this throws and
            ' slot 1 adds nothing.
            myTable = dsProject2.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Same scaling as for slot 0: amounts are multiplied by 0.000001 and
                        ' rounded to six decimals, and a result of zero drops the account.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Only the first matching heading is used, and an account with no
                            ' heading is dropped.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                rowBalanceSheet("total_amount") = total_amount
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' The fixed index 1 ties these totals to slot 1. A copy of this method for
                    ' another slot needs both the dataset and this index changed together.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(1)
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(1)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(1)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(1)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(1)
                    Annualized_Total = Annualized_Total + Annualized(1)

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 1's year-earlier rows and _Last totals, built the same way from dsProject2_Last.
    ''' </summary>
    Private Sub ProcessData_Project2_Last()
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            myTable = dsProject2_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Only the year-earlier column is set, so these rows never add to
                                ' any project column.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds index 1 of each _Last array, and only when slot 1's year-earlier table
                    ' has rows.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(1)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(1)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(1)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(1)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(1)
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(1)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
