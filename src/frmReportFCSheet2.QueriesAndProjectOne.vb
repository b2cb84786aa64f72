' Builds a consolidated balance sheet across ten projects, for a chosen month-end and for the same
' month one year earlier. FillData and FillData_LastYear run one GL4-level query per project into
' the dsProjectN and dsProjectN_Last datasets and store each project's net surplus.
' ProcessData_Title then seeds the BalanceSheet table with title rows. ProcessData_Project1 and
' ProcessData_Project1_Last turn project 1's figures into signed amounts scaled by one millionth,
' map them to consolidated titles, append an undivided-profits row, and accumulate the
' liabilities-and-equity and equity totals kept in the form's fields.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportFCSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows 0 and 1 supply the profit and loss GL4 ids in per-project columns such as
    ''' project1_idgl4; the processing routines read both rows whenever the table has any rows at
    ''' all.
    ''' </summary>
    Dim dtUndividedProfits As DataTable
    Dim dtConsolidated As DataTable 'only title data
    ''' <summary>
    ''' The processing routines search this table by idgl4 to get each account's gl1_name and
    ''' consolidated_title; an account with no row here is left off the report.
    ''' </summary>
    Dim dtConsolidated_Detail As DataTable 'all 5 digit GL codes and their data

    ''' <summary>
    ''' Set by FillData to the last day of the month chosen in DateTimePicker1.
    ''' </summary>
    Dim EndMonthDate_Report As Date
    ''' <summary>
    ''' Index 0 to 9 pairs with dsProject1 to dsProject10 and with the per-project arrays, so it
    ''' needs at least ten entries before FillData runs.
    ''' </summary>
    Dim project_id_array() As Integer

    ''' <summary>
    ''' Receives the output rows in its BalanceSheet table; FillData clears that table, while the
    ''' other routines only add to it.
    ''' </summary>
    Dim myDataSetProcessed As dsBalanceSheetConsolidated
    ''' <summary>
    ''' Project 1's liabilities-and-equity sum for the year-earlier date, reset and rebuilt by
    ''' ProcessData_Project1_Last.
    ''' </summary>
    Dim Liabilities_Equity_Previous As Double
    'in iteration
    Dim myCommand As MySqlCommand
    Dim myAdapter As MySqlDataAdapter
    ''' <summary>
    ''' Each dataset must already exist before FillData runs, because FillData clears its Tables
    ''' collection and then fills one table into it.
    ''' </summary>
    Dim dsProject1, dsProject2, dsProject3, dsProject4, dsProject5, dsProject6, dsProject7, dsProject8, dsProject9, dsProject10 As DataSet
    Dim dsProject1_Last, dsProject2_Last, dsProject3_Last, dsProject4_Last, dsProject5_Last, dsProject6_Last, dsProject7_Last, dsProject8_Last, dsProject9_Last, dsProject10_Last As DataSet
    ''' <summary>
    ''' Indexed like project_id_array; FillData stores each project's net surplus here, and the
    ''' processing code later adds it into the undivided-profits figure.
    ''' </summary>
    Dim ProjectNetSurplus() As Decimal
    Dim ProjectNetSurplus_Last() As Decimal
    ''' <summary>
    ''' Per-project sums, indexed from 0 for project 1; ProcessData_Project1 resets slot 0 before it
    ''' adds to it.
    ''' </summary>
    Dim Liabilities_Equity() As Decimal
    Dim Equity() As Decimal
    ''' <summary>
    ''' Running total across projects; nothing in this code resets it, so it keeps growing with
    ''' every processing call until something else clears it.
    ''' </summary>
    Dim Total_Equity As Double
    Dim Equity_Last() As Decimal
    Dim Total_Equity_Last As Double

    ''' <summary>
    ''' Cross-project running totals that ProcessData_Project1 and ProcessData_Project1_Last add to
    ''' without resetting.
    ''' </summary>
    Dim Total_Liabilities_Equity As Double
    Dim Total_Liabilities_Equity_Last As Double

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Gives the Refresh button focus so that pressing Enter rebuilds the report.
    ''' </summary>
    Private Sub frmPrintingCustomCV_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Loads the cumulative GL4 totals of all ten projects up to the month-end chosen in the
    ''' picker. Any exception ends the loop and shows a message box, so projects after the failing
    ''' one keep empty datasets.
    ''' </summary>
    Private Sub FillData()
        Try
            Dim project_year As Integer = 0
            Dim project_month As Integer = 0

            project_year = Year(DateTimePicker1.Value)
            project_month = Month(DateTimePicker1.Value)

            Dim date_temp As String
            ' Builds the last day of the chosen month from text; for example, a picker date in
            ' February 2024 gives 29 and the string "2024-2-29".
            date_temp = Date.DaysInMonth(project_year, project_month).ToString

            Dim data_date As Date
            data_date = project_year.ToString + "-" + project_month.ToString + "-" + date_temp

            ' The same month-end is kept in a field so that code outside this method can use the
            ' report date.
            EndMonthDate_Report = project_year.ToString + "-" + project_month.ToString + "-" + date_temp

            Dim previous_date As Date
            previous_date = data_date.AddMonths(-1)

            project_year = Year(previous_date)
            project_month = Month(previous_date)

            date_temp = Date.DaysInMonth(project_year, project_month).ToString
            previous_date = project_year.ToString + "-" + project_month.ToString + "-" + date_temp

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

            ' Only the current-period loader clears the output table, so rows added earlier in the
            ' same refresh would be lost if this ran after them.
            myDataSetProcessed.Tables("BalanceSheet").Clear()

            Dim counter As Integer = 0
            ' The counter runs from 0 to 9, once per project, and selects both the project id and
            ' the target dataset.
            Do Until counter > 9
                ' For each GL4 account of this project, the query sums debit and credit over
                ' posted, uncancelled transactions dated up to the month-end, excluding doc types
                ' 5 and 6 and keeping only gl1 ids below 4. It also returns the account's debit
                ' flag, which later fixes the sign.
                myCommand.CommandText = _
                       "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit from trandet td" & _
                       " left join tran t on td.idtran=t.idtran" & _
                       " left join gl4 g on td.idgl4=g.idgl4" & _
                       " left join gl3 g3 on g.idgl3=g3.idgl3" & _
                       " left join gl2 g2 on g3.idgl2=g2.idgl2" & _
                       " left join gl1 g1 on g2.idgl1=g1.idgl1" & _
                       " left join doc_type dt on t.iddoc_type=dt.iddoc_type" & _
                       " where(t.idproject = '" & project_id_array(counter) & "')" & _
                       " and g.idproject = '" & project_id_array(counter) & "'" & _
                       " and t.posted='1' and t.cancelled='0' and (g1.idgl1 < 4 )" & _
                    " and (t.doc_date <= '" & Format(data_date, "yyyy-MM-dd") & "'" & _
                    " and t.iddoc_type <> '5' and t.iddoc_type <> '6') group by g.idgl4 order by g3.gl3_code_level"

                myAdapter.SelectCommand = myCommand

                ' Each project gets its own dataset and table name, so ProcessData_Project1 can
                ' read project 1's rows from dsProject1.Tables(0).
                Select Case counter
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

                'For NetSurplus
                ProjectNetSurplus(counter) = Get_NetSurplus(project_id_array(counter))

                ' The counter must advance here; without this step the Do Until loop never ends.
                counter = counter + 1
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors FillData for the date one year earlier, filling the _Last datasets and
    ''' ProjectNetSurplus_Last. It leaves the BalanceSheet table and EndMonthDate_Report untouched.
    ''' </summary>
    Private Sub FillData_LastYear()
        Try
            Dim project_year As Integer = 0
            Dim project_month As Integer = 0

            ' Subtracting a year before taking DaysInMonth handles leap years; for example,
            ' February 2024 becomes 2023, which has 28 days, giving "2023-2-28".
            project_year = Year(DateTimePicker1.Value) - 1
            project_month = Month(DateTimePicker1.Value)

            Dim date_temp As String
            date_temp = Date.DaysInMonth(project_year, project_month).ToString

            Dim data_date As Date
            data_date = project_year.ToString + "-" + project_month.ToString + "-" + date_temp

            Dim previous_date As Date
            previous_date = data_date.AddMonths(-1)

            project_year = Year(previous_date)
            project_month = Month(previous_date)

            date_temp = Date.DaysInMonth(project_year, project_month).ToString
            previous_date = project_year.ToString + "-" + project_month.ToString + "-" + date_temp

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

            'Last Year
            Dim counter As Integer = 0
            Do Until counter > 9
                ' This is the same GL4 aggregation as in FillData; only data_date differs.
                myCommand.CommandText = _
                       "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit from trandet td" & _
                       " left join tran t on td.idtran=t.idtran" & _
                       " left join gl4 g on td.idgl4=g.idgl4" & _
                       " left join gl3 g3 on g.idgl3=g3.idgl3" & _
                       " left join gl2 g2 on g3.idgl2=g2.idgl2" & _
                       " left join gl1 g1 on g2.idgl1=g1.idgl1" & _
                       " left join doc_type dt on t.iddoc_type=dt.iddoc_type" & _
                       " where(t.idproject = '" & project_id_array(counter) & "')" & _
                       " and g.idproject = '" & project_id_array(counter) & "'" & _
                       " and t.posted='1' and t.cancelled='0' and (g1.idgl1 < 4 )" & _
                    " and (t.doc_date <= '" & Format(data_date, "yyyy-MM-dd") & "'" & _
                    " and t.iddoc_type <> '5' and t.iddoc_type <> '6') group by g.idgl4 order by g3.gl3_code_level"

                myAdapter.SelectCommand = myCommand

                Select Case counter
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

                'For NetSurplus
                ProjectNetSurplus_Last(counter) = Get_NetSurplus_LastYear(project_id_array(counter))

                counter = counter + 1
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies each consolidated title row into BalanceSheet with only gl1_name and gl3_name set, so
    ''' every title appears even when no project has an amount for it. If the table is empty, no
    ''' rows are added.
    ''' </summary>
    Private Sub ProcessData_Title()
        Try
            Dim counter As Integer
            Dim a_row As DataRow

            With dtConsolidated
                If .Rows.Count > 0 Then
                    For counter = 0 To .Rows.Count - 1

                        a_row = myDataSetProcessed.BalanceSheet.NewRow
                        a_row("gl1_name") = .Rows(counter).Item("gl1_name")
                        ' The consolidated title goes into gl3_name, the same column that amount
                        ' rows fill from consolidated_title, which lets the titles and the figures
                        ' line up under one name.
                        a_row("gl3_name") = .Rows(counter).Item("consolidated_title")
                        myDataSetProcessed.BalanceSheet.Rows.Add(a_row)

                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Converts project 1's GL4 totals into BalanceSheet rows. The amounts are written to
    ''' total_amount and to the project column chosen by column_position, which is 1 to 10; any
    ''' other value fills only total_amount. Exceptions are rethrown to the caller, and dsProject1
    ''' must hold a table, or Tables(0) throws.
    ''' </summary>
    Private Sub ProcessData_Project1(ByVal column_position As Integer)
        Try

            Dim a_rowtotal As DataRow
            Dim total_amount_net_surplus As Decimal
            Dim change_sign As Boolean

            Dim idgl4_temp As String
            Dim debit_cash As Double
            Dim credit_cash As Double

            Dim rowcount_idgl4 As Integer
            Dim rowcounter_idgl4 As Integer
            Dim amount As Double
            Dim dataRows As DataRow()
            Dim gl1_name_temp As String

            Dim new_row As DataRow

            ' Slot 0 of each per-project array is reset here, but the cross-project Total_ fields
            ' are not, so these fields reflect a single run while the Total_ fields add up over
            ' every run.
            Liabilities_Equity(0) = 0
            Equity(0) = 0
            With dsProject1.Tables(0)
                If .Rows.Count > 0 Then

                    For rowcount_idgl4 = 0 To .Rows.Count - 1
                        idgl4_temp = .Rows(rowcount_idgl4).Item("idgl4")
                        change_sign = .Rows(rowcount_idgl4).Item("debit")
                        debit_cash = .Rows(rowcount_idgl4).Item("total_debit")
                        credit_cash = .Rows(rowcount_idgl4).Item("total_credit")

                        amount = 0

                        ' The account's debit flag sets the sign. For a debit-normal account with
                        ' debit 2,500,000 and credit 500,000, the amount is 2,000,000; for a
                        ' credit-normal account it would be -2,000,000.
                        If change_sign = True Then
                            amount = debit_cash - credit_cash
                        Else
                            amount = credit_cash - debit_cash
                        End If

                        ' Scaling by one millionth and rounding to six decimals away from zero
                        ' turns 2,000,000 into 2.0, and 1,234,567.5 into 1.234568.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        ' Accounts whose scaled balance is exactly zero get no row and add nothing
                        ' to the totals.
                        If amount <> 0 Then

                            gl1_name_temp = ""
                            ' The filter compares idgl4 as quoted text against the detail table;
                            ' when nothing matches, the amount is dropped from both the rows and
                            ' the totals.
                            dataRows = dtConsolidated_Detail.Select("idgl4='" & idgl4_temp & "'")
                            If dataRows.Count > 0 Then
                                new_row = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name_temp = dataRows(0).Item("gl1_name")

                                new_row("gl1_name") = dataRows(0).Item("gl1_name")
                                new_row("gl3_name") = dataRows(0).Item("consolidated_title")
                                new_row("total_amount") = amount
                                Select Case column_position
                                    Case 1
                                        new_row("project1") = amount
                                    Case 2
                                        new_row("project2") = amount
                                    Case 3
                                        new_row("project3") = amount
                                    Case 4
                                        new_row("project4") = amount
                                    Case 5
                                        new_row("project5") = amount
                                    Case 6
                                        new_row("project6") = amount
                                    Case 7
                                        new_row("project7") = amount
                                    Case 8
                                        new_row("project8") = amount
                                    Case 9
                                        new_row("project9") = amount
                                    Case 10
                                        new_row("project10") = amount
                                End Select
                                myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                                ' LIABILITIES, EQUITY and FUND CONTRIBUTIONS count toward
                                ' liabilities-and-equity, and only the last two also count toward
                                ' equity, so one EQUITY amount of 3.0 adds 3.0 to both.
                                If gl1_name_temp = "LIABILITIES" Or gl1_name_temp = "EQUITY" Or gl1_name_temp = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity(0) += amount
                                    Total_Liabilities_Equity += amount
                                End If
                                If gl1_name_temp = "EQUITY" Or gl1_name_temp = "FUND CONTRIBUTIONS" Then
                                    Equity(0) += amount
                                    Total_Equity += amount
                                End If
                            End If
                        End If
                    Next

                    'Process net surplus start
                    'Summing 6 digit net surplus accounts
                    Dim gl4_profit As String = Nothing
                    Dim gl4_loss As String = Nothing
                    Dim project_id As Integer

                    amount = 0

                    project_id = project_id_array(0)

                    ' Rows 0 and 1 of dtUndividedProfits give the profit and loss accounts;
                    ' appending an empty string turns a DBNull value into text, so the comparisons
                    ' below do not fail on a missing id.
                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            gl4_profit = .Rows(0).Item("project1_idgl4") & ""
                            gl4_loss = .Rows(1).Item("project1_idgl4") & ""
                        End If
                    End With

                    'Net Surplus
                    With dsProject1.Tables(0)
                        If .Rows.Count > 0 Then
                            For rowcounter_idgl4 = 0 To .Rows.Count - 1
                                idgl4_temp = .Rows(rowcounter_idgl4).Item("idgl4")
                                change_sign = .Rows(rowcounter_idgl4).Item("debit")
                                debit_cash = .Rows(rowcounter_idgl4).Item("total_debit")
                                credit_cash = .Rows(rowcounter_idgl4).Item("total_credit")

                                amount = 0
                                If idgl4_temp = gl4_profit Or idgl4_temp = gl4_loss Then
                                    If change_sign = True Then
                                        amount = debit_cash - credit_cash
                                    Else
                                        amount = credit_cash - debit_cash
                                    End If
                                    total_amount_net_surplus += amount
                                End If
                            Next
                        End If
                    End With

                    ' For example, a profit account with credit 3,000,000, not debit-normal, plus
                    ' a stored net surplus of 1,500,000 gives 4,500,000, which scales to 4.5.
                    total_amount_net_surplus = ProjectNetSurplus(0) + total_amount_net_surplus

                    total_amount_net_surplus = Math.Round(total_amount_net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' The undivided-profits row is always added under EQUITY, even when it is
                    ' zero, but only when project 1 returned at least one account row.
                    a_rowtotal = myDataSetProcessed.BalanceSheet.NewRow
                    a_rowtotal.Item("gl1_name") = "EQUITY"
                    a_rowtotal.Item("gl3_name") = "UNDIVIDED PROFITS"
                    a_rowtotal("total_amount") = total_amount_net_surplus
                    Select Case column_position
                        Case 1
                            a_rowtotal.Item("project1") = total_amount_net_surplus
                        Case 2
                            a_rowtotal.Item("project2") = total_amount_net_surplus
                        Case 3
                            a_rowtotal.Item("project3") = total_amount_net_surplus
                        Case 4
                            a_rowtotal.Item("project4") = total_amount_net_surplus
                        Case 5
                            a_rowtotal.Item("project5") = total_amount_net_surplus
                        Case 6
                            a_rowtotal.Item("project6") = total_amount_net_surplus
                        Case 7
                            a_rowtotal.Item("project7") = total_amount_net_surplus
                        Case 8
                            a_rowtotal.Item("project8") = total_amount_net_surplus
                        Case 9
                            a_rowtotal.Item("project9") = total_amount_net_surplus
                        Case 10
                            a_rowtotal.Item("project10") = total_amount_net_surplus
                    End Select

                    ' total_amount is assigned a second time with the same value, so the row stays
                    ' unchanged.
                    a_rowtotal("total_amount") = total_amount_net_surplus
                    myDataSetProcessed.BalanceSheet.Rows.Add(a_rowtotal)

                    ' Undivided profits are added to both the liabilities-and-equity totals and
                    ' the equity totals, for this project and across all projects.
                    Liabilities_Equity(0) += total_amount_net_surplus
                    Total_Liabilities_Equity += total_amount_net_surplus

                    Equity(0) += total_amount_net_surplus
                    Total_Equity += total_amount_net_surplus
                End If
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Performs the year-earlier counterpart of ProcessData_Project1 for project 1. It writes only
    ''' total_amount_last, fills no per-project column, and accumulates into
    ''' Liabilities_Equity_Previous, Equity_Last(0) and the _Last running totals.
    ''' </summary>
    Private Sub ProcessData_Project1_Last()
        Try

            Dim a_rowtotal As DataRow
            Dim total_amount_net_surplus As Decimal
            Dim change_sign As Boolean

            Dim idgl4_temp As String
            Dim debit_cash As Double
            Dim credit_cash As Double

            Dim rowcount_idgl4 As Integer
            Dim rowcounter_idgl4 As Integer
            Dim amount As Double
            Dim dataRows As DataRow()
            Dim gl1_name_temp As String

            Dim new_row As DataRow

            ' Liabilities_Equity_Previous is a single value rather than an array, so each call
            ' replaces any earlier value.
            Liabilities_Equity_Previous = 0
            Equity_Last(0) = 0
            With dsProject1_Last.Tables(0)
                If .Rows.Count > 0 Then

                    For rowcount_idgl4 = 0 To .Rows.Count - 1
                        idgl4_temp = .Rows(rowcount_idgl4).Item("idgl4")
                        change_sign = .Rows(rowcount_idgl4).Item("debit")
                        debit_cash = .Rows(rowcount_idgl4).Item("total_debit")
                        credit_cash = .Rows(rowcount_idgl4).Item("total_credit")

                        amount = 0

                        If change_sign = True Then
                            amount = debit_cash - credit_cash
                        Else
                            amount = credit_cash - debit_cash
                        End If

                        ' The scaling and rounding match the current-period pass, so this year's
                        ' and last year's columns use the same unit.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If amount <> 0 Then

                            gl1_name_temp = ""
                            dataRows = dtConsolidated_Detail.Select("idgl4='" & idgl4_temp & "'")
                            If dataRows.Count > 0 Then
                                new_row = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name_temp = dataRows(0).Item("gl1_name")

                                new_row("gl1_name") = dataRows(0).Item("gl1_name")
                                new_row("gl3_name") = dataRows(0).Item("consolidated_title")
                                ' Year-earlier amounts go into their own rows with only
                                ' total_amount_last set, so a title can have separate current and
                                ' year-earlier rows that share gl1_name and gl3_name.
                                new_row("total_amount_last") = amount

                                myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                                If gl1_name_temp = "LIABILITIES" Or gl1_name_temp = "EQUITY" Or gl1_name_temp = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity_Previous += amount
                                    Total_Liabilities_Equity_Last += amount
                                End If
                                If gl1_name_temp = "EQUITY" Or gl1_name_temp = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(0) += amount
                                    Total_Equity_Last += amount
                                End If
                            End If
                        End If
                    Next

                    'Process net surplus start
                    'Summing 6 digit net surplus accounts
                    Dim gl4_profit As String = Nothing
                    Dim gl4_loss As String = Nothing
                    Dim project_id As Integer

                    amount = 0

                    project_id = project_id_array(0)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' The same rows and column as in the current pass supply the profit
                            ' and loss accounts, so both periods use one pair of accounts.
                            gl4_profit = .Rows(0).Item("project1_idgl4") & ""
                            gl4_loss = .Rows(1).Item("project1_idgl4") & ""
                        End If
                    End With

                    'Net Surplus
                    With dsProject1_Last.Tables(0)
                        If .Rows.Count > 0 Then
                            For rowcounter_idgl4 = 0 To .Rows.Count - 1
                                idgl4_temp = .Rows(rowcounter_idgl4).Item("idgl4")
                                change_sign = .Rows(rowcounter_idgl4).Item("debit")
                                debit_cash = .Rows(rowcounter_idgl4).Item("total_debit")
                                credit_cash = .Rows(rowcounter_idgl4).Item("total_credit")

                                amount = 0
                                If idgl4_temp = gl4_profit Or idgl4_temp = gl4_loss Then
                                    If change_sign = True Then
                                        amount = debit_cash - credit_cash
                                    Else
                                        amount = credit_cash - debit_cash
                                    End If
                                    total_amount_net_surplus += amount
                                End If
                            Next
                        End If
                    End With

                    ' The year-earlier stored net surplus is added to the unscaled profit and loss
                    ' balances before the one-millionth scaling, matching the current-period
                    ' order.
                    total_amount_net_surplus = ProjectNetSurplus_Last(0) + total_amount_net_surplus

                    total_amount_net_surplus = Math.Round(total_amount_net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)

                    a_rowtotal = myDataSetProcessed.BalanceSheet.NewRow
                    a_rowtotal.Item("gl1_name") = "EQUITY"
                    a_rowtotal.Item("gl3_name") = "UNDIVIDED PROFITS"
                    ' Only total_amount_last is set, so this year-earlier undivided-profits row
                    ' shows nothing in the current-period columns.
                    a_rowtotal("total_amount_last") = total_amount_net_surplus

                    myDataSetProcessed.BalanceSheet.Rows.Add(a_rowtotal)
                    Liabilities_Equity_Previous += total_amount_net_surplus
                    Total_Liabilities_Equity_Last += total_amount_net_surplus

                    Equity_Last(0) += total_amount_net_surplus
                    Total_Equity_Last += total_amount_net_surplus
                End If
            End With

        Catch ex As Exception
            ' Rethrowing lets the caller's error handling decide how to report a failure partway
            ' through; any rows already added stay in BalanceSheet.
            Throw
        End Try
    End Sub

End Class
