' Builds the data behind a consolidated balance sheet that shows up to ten projects side by side,
' with the same figures one year earlier. FillData and FillData_LastYear run one cumulative
' balance query per project into the dsProjectN and dsProjectN_Last datasets and store each
' project's net surplus. The ProcessData routines then turn one project's accounts into rows of
' the shared BalanceSheet table, mapping each account to a consolidated title and appending an
' undivided-profits row. The fill methods must run before the processing ones, and the equity
' totals in the class fields grow with every processing call.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.ToolTip
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows 0 and 1 hold a revenue and an expense account id in column project1_idgl4; used only to
    ''' pick those accounts out of a project's balances.
    ''' </summary>
    Dim dtUndividedProfits As DataTable
    ''' <summary>
    ''' One row per consolidated title; ProcessData_Title copies its gl1_name and consolidated_title
    ''' into BalanceSheet.
    ''' </summary>
    Dim dtConsolidated As DataTable
    ''' <summary>
    ''' Maps account ids (idgl4) to gl1_name and consolidated_title; an account absent here gets no
    ''' report row and adds nothing to any total.
    ''' </summary>
    Dim dtConsolidated_Detail As DataTable
    ''' <summary>
    ''' Last day of the selected month, set by FillData.
    ''' </summary>
    Dim EndMonthDate_Report As Date
    ''' <summary>
    ''' Project ids by position; both fill methods read indexes 0 to 9, so it needs at least ten
    ''' entries, and the Project1 routines read index 0.
    ''' </summary>
    Dim project_id_array() As Integer

    ''' <summary>
    ''' Output dataset; its BalanceSheet table collects rows from every processing routine and is
    ''' emptied only in FillData.
    ''' </summary>
    Dim myDataSetProcessed As dsBalanceSheetConsolidated

    ''' <summary>
    ''' Prior-year liabilities plus equity for the project handled by the latest
    ''' ProcessData_Project1_Last call; reset at the start of each call.
    ''' </summary>
    Dim Liabilities_Equity_Previous As Double

    ''' <summary>
    ''' One command and adapter serve every query: each loop pass overwrites CommandText before
    ''' filling.
    ''' </summary>
    Private myCommand As MySqlCommand
    Private myAdapter As MySqlDataAdapter
    ''' <summary>
    ''' Current-period query results, one dataset per project position (dsProject1 for index 0 and
    ''' so on); each holds a single table after FillData.
    ''' </summary>
    Dim dsProject1 As DataSet
    Dim dsProject2 As DataSet
    Dim dsProject3 As DataSet
    Dim dsProject4 As DataSet
    Dim dsProject5 As DataSet
    Dim dsProject6 As DataSet
    Dim dsProject7 As DataSet
    Dim dsProject8 As DataSet
    Dim dsProject9 As DataSet
    Dim dsProject10 As DataSet

    ''' <summary>
    ''' Same per-project results as of the same month one year earlier, filled by FillData_LastYear.
    ''' </summary>
    Dim dsProject1_Last As DataSet
    Dim dsProject2_Last As DataSet
    Dim dsProject3_Last As DataSet
    Dim dsProject4_Last As DataSet
    Dim dsProject5_Last As DataSet
    Dim dsProject6_Last As DataSet
    Dim dsProject7_Last As DataSet
    Dim dsProject8_Last As DataSet
    Dim dsProject9_Last As DataSet
    Dim dsProject10_Last As DataSet

    ''' <summary>
    ''' Net surplus per project position from Get_NetSurplus and Get_NetSurplus_LastYear; the
    ''' processing routines add it to the account sum before the one-millionth scaling.
    ''' </summary>
    Dim ProjectNetSurplus() As Decimal
    Dim ProjectNetSurplus_Last() As Decimal
    ''' <summary>
    ''' Per-project liabilities plus equity and equity; the Project1 routines reset and fill only
    ''' index 0.
    ''' </summary>
    Dim Liabilities_Equity() As Decimal
    Dim Equity() As Decimal

    ''' <summary>
    ''' Running totals split by column: positions 1 to 5 add to the plain totals and 6 to 10 to the
    ''' _Other ones. No routine here resets them, so they keep growing across calls.
    ''' </summary>
    Dim Total_Equity As Double
    Dim Equity_Last() As Decimal
    Dim Total_Equity_Last As Double
    Dim Total_Equity_Other As Double
    Dim Total_Equity_Last_Other As Double

    Dim Total_Liabilities_Equity As Double
    Dim Total_Liabilities_Equity_Last As Double
    Dim Total_Liabilities_Equity_Other As Double
    Dim Total_Liabilities_Equity_Last_Other As Double

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub frmPrintingCustomCV_Activated(sender As Object, e As EventArgs)
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Queries each of the ten projects' cumulative account balances up to the end of the selected
    ''' month and stores each project's net surplus. Errors are shown in a message box and
    ''' swallowed, so a failure in one project stops the loop and leaves later project datasets
    ''' without tables while the caller carries on.
    ''' </summary>
    Private Sub FillData()
        Try

            Dim theYear As Integer = 0
            Dim theMonth As Integer = 0
            theYear = Year(DateTimePicker1.Value)
            theMonth = Month(DateTimePicker1.Value)

            ' DaysInMonth gives the month's last day, e.g. 28 for February in a common year and 29
            ' in a leap year.
            Dim days As Integer = Date.DaysInMonth(theYear, theMonth)
            Dim lastday As String = days.ToString


            ' The year-month-day string is converted implicitly to Date, so the result is the last
            ' day of the picked month whatever day was picked.
            Dim EndMonthDate As Date = theYear.ToString + "-" + theMonth.ToString + "-" + lastday
            EndMonthDate_Report = theYear.ToString + "-" + theMonth.ToString + "-" + lastday

            Dim StartMonthDate As Date

            ' AddMonths(-1) can land before the month's end (an end date of 30 April gives 30
            ' March), so the day is recomputed below to reach the previous month's last day, 31
            ' March.
            StartMonthDate = EndMonthDate.AddMonths(-1)
            theYear = Year(StartMonthDate)
            theMonth = Month(StartMonthDate)
            days = Date.DaysInMonth(theYear, theMonth)
            lastday = days.ToString
            StartMonthDate = theYear.ToString + "-" + theMonth.ToString + "-" + lastday

            ' Clearing removes the old tables so each Fill creates a fresh table that becomes
            ' Tables(0), the one the processing routines read; without it rows from an earlier
            ' refresh would be added to it.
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

            ' Empties the report rows once per refresh; FillData_LastYear does not, so prior-year
            ' rows are appended alongside these.
            myDataSetProcessed.Tables("BalanceSheet").Clear()

            'LOOP PER PROJECT
            For p = 0 To 9

                ' Sums debit and credit per account over posted, non-cancelled transactions dated
                ' up to the end date, with no lower date bound, so each row is a cumulative
                ' balance. Both the transaction and the account must belong to the project,
                ' top-level groups are limited to idgl1 below 4, and doc types 5 and 6 are
                ' excluded. The debit column gives each account's normal side.
                myCommand.CommandText = "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 left join doc_type dt on t.iddoc_type=dt.iddoc_type where(t.idproject = '" & project_id_array(p) & "') and g.idproject = '" & project_id_array(p) & "' and t.posted='1' and t.cancelled='0' and (g1.idgl1 < 4 ) and (t.doc_date <= '" & Format(EndMonthDate, "yyyy-MM-dd") & "' and t.iddoc_type <> '5' and t.iddoc_type <> '6') group by g.idgl4 order by g3.gl3_code_level"
                myAdapter.SelectCommand = myCommand
                ' Index p picks the dataset, so position 0 fills dsProject1 as table project1 and
                ' position 9 fills dsProject10 as project10.
                Select Case p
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

                ' Stored by the same position p, so processing for position 0 pairs dsProject1
                ' with ProjectNetSurplus(0).
                ProjectNetSurplus(p) = Get_NetSurplus(project_id_array(p))

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats FillData for the same month one year earlier, filling the _Last datasets and
    ''' ProjectNetSurplus_Last. It leaves BalanceSheet untouched, and errors are shown and swallowed
    ''' in the same way.
    ''' </summary>
    Private Sub FillData_LastYear()
        Try
            Dim theYear As Integer = 0
            Dim theMonth As Integer = 0
            ' Only the year is shifted; the day count is recomputed for that year, so February of
            ' a leap year maps to 28 February of the prior year.
            theYear = Year(DateTimePicker1.Value) - 1
            theMonth = Month(DateTimePicker1.Value)

            Dim days As Integer = Date.DaysInMonth(theYear, theMonth)
            Dim lastday As String = days.ToString


            Dim EndMonthDate As Date = theYear.ToString + "-" + theMonth.ToString + "-" + lastday

            Dim StartMonthDate As Date

            StartMonthDate = EndMonthDate.AddMonths(-1)
            theYear = Year(StartMonthDate)
            theMonth = Month(StartMonthDate)
            days = Date.DaysInMonth(theYear, theMonth)
            lastday = days.ToString
            StartMonthDate = theYear.ToString + "-" + theMonth.ToString + "-" + lastday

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

            'LOOP PER PROJECT
            For p = 0 To 9

                ' Same query as FillData with the prior-year end date, so each row is the
                ' account's cumulative balance one year earlier.
                myCommand.CommandText = "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 left join doc_type dt on t.iddoc_type=dt.iddoc_type where(t.idproject = '" & project_id_array(p) & "') and g.idproject = '" & project_id_array(p) & "' and t.posted='1' and t.cancelled='0' and (g1.idgl1 < 4 ) and (t.doc_date <= '" & Format(EndMonthDate, "yyyy-MM-dd") & "' and t.iddoc_type <> '5' and t.iddoc_type <> '6') group by g.idgl4 order by g3.gl3_code_level"
                myAdapter.SelectCommand = myCommand
                Select Case p
                    Case 0
                        ' Tables reuse the project1 to project10 names of the current-period sets
                        ' but live in separate datasets.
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

                ProjectNetSurplus_Last(p) = Get_NetSurplus_LastYear(project_id_array(p))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row per consolidated title carrying only gl1_name and the title in gl3_name, so
    ''' every title appears in BalanceSheet whether or not any project has an amount for it.
    ''' </summary>
    Private Sub ProcessData_Title()
        Try
            With dtConsolidated
                If .Rows.Count > 0 Then
                    For r = 0 To .Rows.Count - 1
                        Dim dr As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                        dr("gl1_name") = dtConsolidated.Rows(r).Item("gl1_name")
                        dr("gl3_name") = dtConsolidated.Rows(r).Item("consolidated_title")
                        myDataSetProcessed.BalanceSheet.Rows.Add(dr)
                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns dsProject1's balances into BalanceSheet rows, then appends one undivided-profits row.
    ''' The source is always position 0 (dsProject1, ProjectNetSurplus(0), project1_idgl4).
    ''' column_position only picks the project column and whether amounts go to the plain totals (1
    ''' to 5) or the _Other ones (6 to 10). Errors are rethrown to the caller.
    ''' </summary>
    Private Sub ProcessData_Project1(ByVal column_position As Integer)
        Try
            ' Only this project's per-call sums are reset; the Total_ fields carry over from
            ' earlier calls.
            Liabilities_Equity(0) = 0
            Equity(0) = 0

            ' With no balance rows the routine adds nothing, not even an undivided-profits row,
            ' and both per-project sums stay zero.
            With dsProject1.Tables(0)
                If .Rows.Count > 0 Then
                    For r = 0 To .Rows.Count - 1
                        Dim idgl4 As String = dsProject1.Tables(0).Rows(r).Item("idgl4")
                        Dim isDebit As Boolean = dsProject1.Tables(0).Rows(r).Item("debit")
                        Dim total_debit As Double = dsProject1.Tables(0).Rows(r).Item("total_debit")
                        Dim total_credit As Double = dsProject1.Tables(0).Rows(r).Item("total_credit")
                        Dim amount As Double = 0

                        ' Balance is taken on the account's normal side: a debit account with
                        ' 5,000,000 debit and 1,500,000 credit gives 3,500,000, and a credit
                        ' account takes the reverse difference.
                        If isDebit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If

                        ' Scales to millionths and keeps six decimals, so 3,500,000 becomes 3.5
                        ' and 1,234,567.89 becomes 1.234568; a balance under about 0.5 rounds to 0
                        ' and is skipped below.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        Dim gl1_name As String = ""

                        If amount <> 0 Then
                            ' Filters on the account id as a quoted string, and only the first
                            ' match supplies the names. Each account becomes its own row, so
                            ' several accounts with one title give several rows with the same
                            ' gl3_name.
                            Dim dtrow_detail() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrow_detail.Count > 0 Then
                                Dim dr As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrow_detail(0).Item("gl1_name")
                                dr("gl1_name") = dtrow_detail(0).Item("gl1_name")
                                dr("gl3_name") = dtrow_detail(0).Item("consolidated_title")
                                ' Values 1 to 10 pick project1 to project10; any other value sets
                                ' no project column but still fills total_amount (up to 5) or
                                ' other_total_amount (above 5).
                                Select Case column_position
                                    Case 1
                                        dr("project1") = amount
                                    Case 2
                                        dr("project2") = amount
                                    Case 3
                                        dr("project3") = amount
                                    Case 4
                                        dr("project4") = amount
                                    Case 5
                                        dr("project5") = amount
                                    Case 6
                                        dr("project6") = amount
                                    Case 7
                                        dr("project7") = amount
                                    Case 8
                                        dr("project8") = amount
                                    Case 9
                                        dr("project9") = amount
                                    Case 10
                                        dr("project10") = amount
                                End Select


                                ' Example: column_position 7 writes project7 and
                                ' other_total_amount, and its sums go to the _Other totals.
                                If column_position > 5 Then
                                    dr("other_total_amount") = amount
                                Else
                                    dr("total_amount") = amount
                                End If


                                myDataSetProcessed.BalanceSheet.Rows.Add(dr)

                                ' Names are compared exactly and case-sensitively; liabilities,
                                ' equity and fund contributions all count towards liabilities plus
                                ' equity.
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity(0) = Liabilities_Equity(0) + amount
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + amount
                                    Else
                                        Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                    End If

                                End If

                                ' Equity and fund contributions also count as equity, so those
                                ' amounts reach both sums while liabilities reach only the first.
                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity(0) = Equity(0) + amount
                                    If column_position > 5 Then
                                        Total_Equity_Other = Total_Equity_Other + amount
                                    Else
                                        Total_Equity = Total_Equity + amount
                                    End If
                                End If

                            End If
                        End If
                    Next

                    'CONSOLIDATION OF UNDIVIDED PROFITS SEGMENT
                    Dim current_net_surplus As Double = 0
                    ' When dtUndividedProfits is empty both ids stay Nothing, which VB compares
                    ' equal to an empty string, so no account id matches and only
                    ' ProjectNetSurplus(0) feeds the row.
                    Dim ProjectRevenue As String = Nothing
                    Dim ProjectExpense As String = Nothing
                    Dim idproject As Integer = project_id_array(0)
                    With dtUndividedProfits
                        If .Rows.Count > 0 Then

                            ' Row 0 holds the revenue account and row 1 the expense account for
                            ' this project's column. A table with exactly one row throws here and
                            ' the report is not shown.
                            ProjectRevenue = .Rows(0).Item("project1_idgl4") & ""
                            ProjectExpense = .Rows(1).Item("project1_idgl4") & ""

                        End If
                    End With

                    Dim dtTran As DataTable
                    ' A second pass over the same rows sums the revenue and expense accounts;
                    ' these balances skip the dtConsolidated_Detail lookup and are added before
                    ' any scaling.
                    dtTran = dsProject1.Tables(0)

                    With dtTran
                        If .Rows.Count > 0 Then
                            For n = 0 To .Rows.Count - 1
                                Dim idgl4 As String = dtTran.Rows(n).Item("idgl4")
                                Dim isDebit As Boolean = dtTran.Rows(n).Item("debit")
                                Dim total_debit As Double = dtTran.Rows(n).Item("total_debit")
                                Dim total_credit As Double = dtTran.Rows(n).Item("total_credit")
                                Dim amount As Double = 0
                                ' Each matching account adds its balance on its own normal side;
                                ' other accounts are ignored.
                                If idgl4 = ProjectRevenue Or idgl4 = ProjectExpense Then
                                    If isDebit Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If

                                    current_net_surplus = current_net_surplus + amount
                                End If

                            Next
                        End If
                    End With

                    Dim net_surplus_total As Decimal = 0
                    ' Adds the stored net surplus to the account sum and scales the total once:
                    ' 2,000,000 plus 500,000 gives 2.5.
                    net_surplus_total = ProjectNetSurplus(0) + current_net_surplus
                    net_surplus_total = Math.Round(net_surplus_total * 0.000001, 6, MidpointRounding.AwayFromZero)


                    ' The undivided-profits row is added even when its total is zero, unlike
                    ' account rows.
                    Dim dr1 As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    dr1("gl1_name") = "EQUITY"
                    dr1("gl3_name") = "UNDIVIDED PROFITS"
                    Select Case column_position
                        Case 1
                            dr1("project1") = net_surplus_total
                        Case 2
                            dr1("project2") = net_surplus_total
                        Case 3
                            dr1("project3") = net_surplus_total
                        Case 4
                            dr1("project4") = net_surplus_total
                        Case 5
                            dr1("project5") = net_surplus_total
                        Case 6
                            dr1("project6") = net_surplus_total
                        Case 7
                            dr1("project7") = net_surplus_total
                        Case 8
                            dr1("project8") = net_surplus_total
                        Case 9
                            dr1("project9") = net_surplus_total
                        Case 10
                            dr1("project10") = net_surplus_total
                    End Select

                    If column_position > 5 Then
                        dr1("other_total_amount") = net_surplus_total
                    Else
                        dr1("total_amount") = net_surplus_total
                    End If

                    myDataSetProcessed.BalanceSheet.Rows.Add(dr1)

                    ' Undivided profits count as both liabilities plus equity and equity, on the
                    ' same side of the totals as the account rows.
                    Liabilities_Equity(0) = Liabilities_Equity(0) + net_surplus_total
                    Equity(0) = Equity(0) + net_surplus_total
                    If column_position > 5 Then
                        Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + net_surplus_total
                        Total_Equity_Other = Total_Equity_Other + net_surplus_total
                    Else
                        Total_Liabilities_Equity = Total_Liabilities_Equity + net_surplus_total
                        Total_Equity = Total_Equity + net_surplus_total
                    End If
                End If
            End With
        Catch ex As Exception
            ' Throw keeps the original stack trace and leaves handling to the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Prior-year counterpart of ProcessData_Project1, reading dsProject1_Last and
    ''' ProjectNetSurplus_Last(0). Its rows carry amounts only in total_amount_last or
    ''' other_total_amount_last, never in a project column, and its liabilities-plus-equity sum goes
    ''' to the scalar Liabilities_Equity_Previous instead of an array slot.
    ''' </summary>
    Private Sub ProcessData_Project1_Last(ByVal column_position As Integer)
        Try
            ' Reset per call, so after several calls these hold only the latest project's figures,
            ' while the Total_..._Last fields keep accumulating.
            Liabilities_Equity_Previous = 0
            Equity_Last(0) = 0

            With dsProject1_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For r = 0 To .Rows.Count - 1
                        Dim idgl4 As String = dsProject1_Last.Tables(0).Rows(r).Item("idgl4")
                        Dim isDebit As Boolean = dsProject1_Last.Tables(0).Rows(r).Item("debit")
                        Dim total_debit As Double = dsProject1_Last.Tables(0).Rows(r).Item("total_debit")
                        Dim total_credit As Double = dsProject1_Last.Tables(0).Rows(r).Item("total_credit")
                        Dim amount As Double = 0

                        If isDebit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If

                        ' Same one-millionth scaling and rounding as the current-period routine,
                        ' so both years' figures share one unit.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        Dim gl1_name As String = ""

                        If amount <> 0 Then
                            Dim dtrow_detail() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrow_detail.Count > 0 Then
                                Dim dr As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrow_detail(0).Item("gl1_name")
                                dr("gl1_name") = dtrow_detail(0).Item("gl1_name")
                                dr("gl3_name") = dtrow_detail(0).Item("consolidated_title")

                                ' Positions 1 to 5 write total_amount_last and higher ones
                                ' other_total_amount_last; e.g. position 3 with a liability
                                ' account adds its amount to Total_Liabilities_Equity_Last.
                                If column_position > 5 Then
                                    dr("other_total_amount_last") = amount
                                Else
                                    dr("total_amount_last") = amount
                                End If

                                myDataSetProcessed.BalanceSheet.Rows.Add(dr)

                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + amount
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other += amount
                                    Else
                                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + amount
                                    End If

                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(0) = Equity_Last(0) + amount
                                    If column_position > 5 Then
                                        Total_Equity_Last_Other += amount
                                    Else
                                        Total_Equity_Last = Total_Equity_Last + amount
                                    End If
                                End If

                            End If
                        End If
                    Next

                    'CONSOLIDATION OF UNDIVIDED PROFITS SEGMENT
                    Dim current_net_surplus As Double = 0
                    Dim ProjectRevenue As String = Nothing
                    Dim ProjectExpense As String = Nothing
                    Dim idproject As Integer = project_id_array(0)
                    With dtUndividedProfits
                        If .Rows.Count > 0 Then

                            ' Reads the same revenue and expense ids as the current-period
                            ' routine, so both years use identical accounts.
                            ProjectRevenue = .Rows(0).Item("project1_idgl4") & ""
                            ProjectExpense = .Rows(1).Item("project1_idgl4") & ""

                        End If
                    End With

                    Dim dtTran As DataTable
                    dtTran = dsProject1_Last.Tables(0)

                    With dtTran
                        If .Rows.Count > 0 Then
                            For n = 0 To .Rows.Count - 1
                                Dim idgl4 As String = dtTran.Rows(n).Item("idgl4")
                                Dim isDebit As Boolean = dtTran.Rows(n).Item("debit")
                                Dim total_debit As Double = dtTran.Rows(n).Item("total_debit")
                                Dim total_credit As Double = dtTran.Rows(n).Item("total_credit")
                                Dim amount As Double = 0
                                If idgl4 = ProjectRevenue Or idgl4 = ProjectExpense Then
                                    If isDebit Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If

                                    current_net_surplus = current_net_surplus + amount
                                End If

                            Next
                        End If
                    End With

                    Dim net_surplus_total As Decimal = 0
                    ' Combines the prior-year net surplus with the revenue and expense balances,
                    ' scaled once as in the current routine.
                    net_surplus_total = ProjectNetSurplus_Last(0) + current_net_surplus
                    net_surplus_total = Math.Round(net_surplus_total * 0.000001, 6, MidpointRounding.AwayFromZero)

                    Dim dr1 As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    dr1("gl1_name") = "EQUITY"
                    dr1("gl3_name") = "UNDIVIDED PROFITS"

                    If column_position > 5 Then
                        dr1("other_total_amount_last") = net_surplus_total
                    Else
                        dr1("total_amount_last") = net_surplus_total
                    End If

                    ' Added unconditionally here, so each call that finds balance rows yields
                    ' exactly one prior-year undivided-profits row.
                    myDataSetProcessed.BalanceSheet.Rows.Add(dr1)

                    ' All three sums receive the same rounded total; the order of these updates
                    ' does not change the result.
                    If column_position > 5 Then
                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + net_surplus_total
                        Total_Equity_Last_Other = Total_Equity_Last_Other + net_surplus_total
                    Else
                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + net_surplus_total
                        Total_Equity_Last = Total_Equity_Last + net_surplus_total
                    End If

                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + net_surplus_total

                    Equity_Last(0) = Equity_Last(0) + net_surplus_total

                End If
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
