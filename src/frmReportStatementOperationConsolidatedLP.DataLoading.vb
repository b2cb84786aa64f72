' Builds a consolidated income-and-expense statement across up to ten projects, for the year to
' date and for the same period one year earlier. FillData and FillData_Last run one grouped query
' per project slot and load the results into separate per-slot datasets. The ProcessData methods
' then turn a slot's rows into signed amounts in the shared BalanceSheet table. They also derive
' that slot's net surplus, GRF share, after-unrealized figure and annualized figure, and add each
' one to running totals. FillData must run before the ProcessData methods, because it clears
' BalanceSheet and creates the tables they read.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class frmReportStatementOperationConsolidatedLP
    Inherits System.Windows.Forms.Form

#Region "declaration"

    'last year

#End Region

#Region "basic - refresh - activated - print"

    ''' <summary>
    ''' Each click rebuilds the whole report through RefreshReport; nothing from a previous run is
    ''' reused here.
    ''' </summary>
    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    ''' <summary>
    ''' Prints whatever the viewer last rendered, through the viewer's own dialog; it does not
    ''' refresh the data first.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Focus returns to the refresh button every time the form is activated, so pressing Enter
    ''' after switching back reruns the report.
    ''' </summary>
    Private Sub frmPrintingCustomCV_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ButtonRefresh.Focus()
    End Sub

#End Region

#Region "filldata"

    ''' <summary>
    ''' Loads year-to-date account totals for every project slot into dsProject1 to dsProject10.
    ''' Each slot gets a single table, which the ProcessData methods later read as Tables(0). Any
    ''' error ends the method with a message box.
    ''' </summary>
    Private Sub FillData()
        Try
            Dim i_year As Integer = 0
            Dim i_month As Integer = 0
            Dim DateValue1 As Date
            Dim DateValue2 As Date
            Dim StartDate As Date
            Dim i_last_day As String
            i_year = 0
            i_month = 0
            ' The period runs from January 1 to the last day of the picked month. For example, a
            ' picker in May of year Y gives StartDate Y-01-01 and DateValue1 Y-05-31, so the query
            ' covers five months.
            i_year = Year(DateTimePicker1.Value)
            i_month = Month(DateTimePicker1.Value)
            i_last_day = DateTime.DaysInMonth(i_year, i_month).ToString
            ' The string is converted implicitly to a Date, so only the year taken from the picker
            ' matters for the start.
            StartDate = i_year.ToString + "-01-01"
            DateValue1 = CDate(i_year.ToString + "-" + i_month.ToString + "-" + i_last_day)
            ' Moving back one month from a month end and then taking DaysInMonth again lands on
            ' the true last day. For example, a March 31 value becomes February 28 or 29. A
            ' January value moves to December of the previous year.
            DateValue2 = DateValue1.AddMonths(-1)
            i_year = Year(DateValue2)
            i_month = Month(DateValue2)
            i_last_day = DateTime.DaysInMonth(i_year, i_month).ToString
            DateValue2 = CDate(i_year.ToString + "-" + i_month.ToString + "-" + i_last_day)

            ' Clearing the table collections, not just their rows, means each Fill below creates a
            ' fresh table at index 0. Without this, Fill would merge new rows into the old table.
            dsProject.Tables.Clear()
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
            ' The ProcessData methods only append to BalanceSheet, so it is emptied once here
            ' before any slot is processed.
            myDataSetProcessed.Tables("BalanceSheet").Clear()

            Dim i As Integer = 0
            Dim Additional_Where As String
            ' Slot i maps to dataset dsProject(i+1) and table name "project(i+1)". The same
            ' numbering is used by the matching ProcessData method.
            For i = 0 To 9
                Additional_Where = Nothing
                ' The command object is shared across passes. Clearing it stops a previous slot's
                ' @grf_id from being sent with a query that does not use it.
                myCommand.Parameters.Clear()
                ' When a GRF account is set for this slot, that single gl4 account is left out of
                ' the sums. Its id is bound as a parameter. Otherwise Additional_Where stays
                ' Nothing, which concatenates as an empty string.
                If GRF(i) <> "" Then
                    Additional_Where = "and g.idgl4 <> @grf_id "
                    myCommand.Parameters.AddWithValue("@grf_id", GRF(i))
                End If
                ' Sums debit and credit per gl4 account for the slot's project. Only transactions
                ' marked posted and not cancelled are counted, and only for accounts of the same
                ' project under top-level groups 4 or 5. Document dates must fall between
                ' StartDate and DateValue1 inclusive, and document types 5, 6 and 12 are excluded.
                ' The where conditions on t, g and g1 drop rows the left joins could not match.
                ' Dates are sent as yyyy-MM-dd text.
                myCommand.CommandText = "select g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 left join doc_type dt on t.iddoc_type=dt.iddoc_type where(t.idproject = '" & project_id_array(i) & "') and g.idproject = '" & project_id_array(i) & "' and t.posted='1' and t.cancelled='0' and (g1.idgl1=4 or g1.idgl1=5) and (t.doc_date >= '" & Format(StartDate, "yyyy-MM-dd") & "' and t.doc_date <= '" & Format(DateValue1, "yyyy-MM-dd") & "') and t.iddoc_type <> '5' and t.iddoc_type <> '6' and t.iddoc_type <> '12' " & Additional_Where & "group by g.idgl4 order by g.gl4_code"
                myAdapter.SelectCommand = myCommand
                ' Only the target dataset changes between slots; the query and adapter are the
                ' same for all ten.
                Select Case i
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
            Next

        Catch ex As Exception
            ' An exception stops the loop, so later slots are not filled. The method still returns
            ' normally, and the caller goes on with whatever tables exist.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as FillData, but for the matching period one year earlier, into the _Last
    ''' datasets. BalanceSheet is not touched here.
    ''' </summary>
    Private Sub FillData_Last()
        Try
            Dim i_year As Integer = 0
            Dim i_month As Integer = 0
            Dim DateValue1 As Date
            Dim DateValue2 As Date
            Dim StartDate As Date
            Dim i_last_day As String
            i_year = 0
            i_month = 0
            ' Only the year is shifted; the month stays the picker's. DaysInMonth is recomputed
            ' for that earlier year, so a February picked in a leap year ends on the prior year's
            ' own last February day.
            i_year = Year(DateTimePicker1.Value) - 1
            i_month = Month(DateTimePicker1.Value)
            i_last_day = DateTime.DaysInMonth(i_year, i_month).ToString
            StartDate = i_year.ToString + "-01-01"
            DateValue1 = CDate(i_year.ToString + "-" + i_month.ToString + "-" + i_last_day)
            DateValue2 = DateValue1.AddMonths(-1)
            i_year = Year(DateValue2)
            i_month = Month(DateValue2)
            i_last_day = DateTime.DaysInMonth(i_year, i_month).ToString
            DateValue2 = CDate(i_year.ToString + "-" + i_month.ToString + "-" + i_last_day)

            ' As in FillData, removing the tables makes each Fill below create a new table at
            ' index 0 of its dataset.
            dsProject_Last.Tables.Clear()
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

            Dim i As Integer = 0
            Dim Additional_Where As String
            For i = 0 To 9
                Additional_Where = Nothing
                myCommand.Parameters.Clear()
                ' The same GRF account exclusion applies to the earlier period, with the same
                ' parameter handling as the current-year loop.
                If GRF(i) <> "" Then
                    Additional_Where = "and g.idgl4 <> @grf_id "
                    myCommand.Parameters.AddWithValue("@grf_id", GRF(i))
                End If
                ' Identical query to FillData's; only the date window differs.
                myCommand.CommandText = "select g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 left join doc_type dt on t.iddoc_type=dt.iddoc_type where(t.idproject = '" & project_id_array(i) & "') and g.idproject = '" & project_id_array(i) & "' and t.posted='1' and t.cancelled='0' and (g1.idgl1=4 or g1.idgl1=5) and (t.doc_date >= '" & Format(StartDate, "yyyy-MM-dd") & "' and t.doc_date <= '" & Format(DateValue1, "yyyy-MM-dd") & "') and t.iddoc_type <> '5' and t.iddoc_type <> '6' and t.iddoc_type <> '12' " & Additional_Where & "group by g.idgl4 order by g.gl4_code"
                myAdapter.SelectCommand = myCommand
                Select Case i
                    Case 0
                        ' The _Last tables reuse the names "project1" to "project10", so code
                        ' reading them must go through the _Last dataset, not the table name
                        ' alone.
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
            Next

        Catch ex As Exception
            ' As in FillData, the first failure ends the remaining slots and is only shown to the
            ' user.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "processdata"


    ''' <summary>
    ''' Turns slot 0's rows from dsProject1 into BalanceSheet rows and derives the slot's surplus
    ''' figures. The other ProcessData methods follow the same steps for their own slots. The
    ''' per-slot arrays are written here, while the *_Total fields are only ever added to, never
    ''' reset.
    ''' </summary>
    Private Sub ProcessData()
        Try
            ' If the table has no rows, these slot figures stay at zero and none of the totals
            ' change.
            NetSurplus(0) = 0
            NetSurplus_After_GRF(0) = 0
            NetSurplus_After_Unrealized(0) = 0
            Annualized_Net(0) = 0
            Dim Debit As Boolean
            Dim TotalDebit As Double
            Dim TotalCredit As Double
            Dim TotalAmount As Double
            Dim totalIncomeAmount As Double = 0
            Dim totalExpensesAmount As Double = 0
            Dim i As Integer
            Dim myRow As DataRow
            Dim myTable As DataTable
            myTable = dsProject1.Tables(0)
            If myTable.Rows.Count > 0 Then
                For i = 0 To myTable.Rows.Count - 1
                    ' The account's debit flag picks its normal side, which decides how its
                    ' balance is signed.
                    Debit = myTable.Rows(i).Item("debit")
                    ' A DBNull in these columns fails the conversion; the Catch passes the error on
                    ' to RefreshReport and the remaining rows of this project are not processed.
                    TotalDebit = myTable.Rows(i).Item("total_debit")
                    TotalCredit = myTable.Rows(i).Item("total_credit")
                    TotalAmount = 0
                    ' The balance is taken on the normal side. A debit-side account with debit 500
                    ' and credit 200 gives 300. A credit-side account with the same sums gives
                    ' -300.
                    If Debit = True Then
                        TotalAmount = TotalDebit - TotalCredit
                    Else
                        TotalAmount = TotalCredit - TotalDebit
                    End If
                    ' Accounts whose balance nets to exactly zero are left off the statement.
                    If TotalAmount <> 0 Then
                        myRow = myDataSetProcessed.BalanceSheet.NewRow
                        myRow("gl1_name") = myTable.Rows(i).Item("gl1_name")
                        myRow("gl2_nolevel") = myTable.Rows(i).Item("gl2_nolevel")
                        myRow("gl2_name") = myTable.Rows(i).Item("gl2_name")
                        myRow("gl3_nolevel") = myTable.Rows(i).Item("gl3_nolevel")
                        myRow("gl3_name") = myTable.Rows(i).Item("gl3_name")
                        myRow("gl4_code") = myTable.Rows(i).Item("gl4_code")
                        myRow("gl4_name") = myTable.Rows(i).Item("gl4_name")
                        ' Income is shown credit-positive. A credit-side income account with debit
                        ' 200 and credit 1,000 adds 800. A debit-side income account with debit
                        ' 300 and credit 100 has TotalAmount 200, so it subtracts 200 and shows
                        ' -200.
                        If myTable.Rows(i).Item("gl1_name") = "INCOME" Then
                            If Debit = False Then
                                totalIncomeAmount += TotalAmount
                                myRow("project1") = TotalAmount
                                myRow("total_amount") = TotalAmount
                            Else
                                totalIncomeAmount -= TotalAmount
                                myRow("project1") = TotalAmount * -1
                                myRow("total_amount") = TotalAmount * -1
                            End If
                        End If
                        ' Expenses mirror income and are shown debit-positive. A credit-side
                        ' expense account with a 150 credit balance lowers expenses by 150 and
                        ' shows -150.
                        If myTable.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If Debit = True Then
                                totalExpensesAmount += TotalAmount
                                myRow("project1") = TotalAmount
                                myRow("total_amount") = TotalAmount
                            Else
                                totalExpensesAmount -= TotalAmount
                                myRow("project1") = TotalAmount * -1
                                myRow("total_amount") = TotalAmount * -1
                            End If
                        End If
                        ' A row whose gl1_name is neither INCOME nor EXPENSES is still added, with
                        ' its project and total_amount columns left unset.
                        myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                    End If
                Next
                NetSurplus(0) = totalIncomeAmount - totalExpensesAmount 'To get the Profit & Loss amount from Income and Expenses group.
                ' NetSurplusTotal and the other totals only accumulate. They must be reset before
                ' the first slot is processed, or they carry over from earlier runs.
                NetSurplusTotal += NetSurplus(0)

                ' The GRF share is a percentage of the surplus before GRF. For example, 10 percent
                ' of 40,000 gives 4,000, leaving 36,000 after GRF. Without a GRF account the share
                ' is zero.
                If GRF(0) <> "" Then
                    GRF_Current_YTD_Balance(0) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(0)
                    GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(0)
                Else
                    GRF_Current_YTD_Balance(0) = 0
                End If

                NetSurplus_After_GRF(0) = NetSurplus(0) - GRF_Current_YTD_Balance(0)
                NetSurplus_After_GRF_Total += NetSurplus_After_GRF(0)

                ' Net_Unrealized_Current_YTD_Balance(0) is read as it stands, so it must be filled
                ' before this method runs.
                NetSurplus_After_Unrealized(0) = NetSurplus_After_GRF(0) + Net_Unrealized_Current_YTD_Balance(0)
                NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(0)

                ' Multiplying by 12 and dividing by the months elapsed, e.g. 36,000 after GRF through
                ' June gives 72,000. The unrealized adjustment is not part of this figure.
                Annualized_Net(0) = (NetSurplus_After_GRF(0) * 12) / Month(DateTimePicker1.Value)
                Annualized_Net_Total += Annualized_Net(0)
            End If
            myTable = Nothing
        Catch ex As Exception
            ' Rethrowing with a bare Throw keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as ProcessData, for slot 1. It reads dsProject2 and writes the project2 column of
    ''' BalanceSheet.
    ''' </summary>
    Private Sub ProcessData2()
        Try
            NetSurplus(1) = 0
            NetSurplus_After_GRF(1) = 0
            NetSurplus_After_Unrealized(1) = 0
            Annualized_Net(1) = 0
            Dim Debit As Boolean
            Dim TotalDebit As Double
            Dim TotalCredit As Double
            Dim TotalAmount As Double
            Dim totalIncomeAmount As Double = 0
            Dim totalExpensesAmount As Double = 0
            Dim i As Integer
            Dim myRow As DataRow
            Dim myTable As DataTable
            ' dsProject2 must already hold the table filled by FillData, otherwise Tables(0) fails
            ' and the Catch passes the error on to RefreshReport.
            myTable = dsProject2.Tables(0)
            If myTable.Rows.Count > 0 Then
                For i = 0 To myTable.Rows.Count - 1
                    Debit = myTable.Rows(i).Item("debit")
                    TotalDebit = myTable.Rows(i).Item("total_debit")
                    TotalCredit = myTable.Rows(i).Item("total_credit")
                    TotalAmount = 0
                    ' The sign rules match slot 0: the balance is taken on the account's normal
                    ' side.
                    If Debit = True Then
                        TotalAmount = TotalDebit - TotalCredit
                    Else
                        TotalAmount = TotalCredit - TotalDebit
                    End If
                    If TotalAmount <> 0 Then
                        myRow = myDataSetProcessed.BalanceSheet.NewRow
                        myRow("gl1_name") = myTable.Rows(i).Item("gl1_name")
                        myRow("gl2_nolevel") = myTable.Rows(i).Item("gl2_nolevel")
                        myRow("gl2_name") = myTable.Rows(i).Item("gl2_name")
                        myRow("gl3_nolevel") = myTable.Rows(i).Item("gl3_nolevel")
                        myRow("gl3_name") = myTable.Rows(i).Item("gl3_name")
                        myRow("gl4_code") = myTable.Rows(i).Item("gl4_code")
                        myRow("gl4_name") = myTable.Rows(i).Item("gl4_name")
                        ' Income is credit-positive and expenses debit-positive. Accounts whose
                        ' normal side is the other one are subtracted and shown negated.
                        If myTable.Rows(i).Item("gl1_name") = "INCOME" Then
                            If Debit = False Then
                                totalIncomeAmount += TotalAmount
                                myRow("project2") = TotalAmount
                                myRow("total_amount") = TotalAmount
                            Else
                                totalIncomeAmount -= TotalAmount
                                myRow("project2") = TotalAmount * -1
                                myRow("total_amount") = TotalAmount * -1
                            End If
                        End If
                        If myTable.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If Debit = True Then
                                totalExpensesAmount += TotalAmount
                                myRow("project2") = TotalAmount
                                myRow("total_amount") = TotalAmount
                            Else
                                totalExpensesAmount -= TotalAmount
                                myRow("project2") = TotalAmount * -1
                                myRow("total_amount") = TotalAmount * -1
                            End If
                        End If
                        myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                    End If
                Next
                NetSurplus(1) = totalIncomeAmount - totalExpensesAmount 'To get the Profit & Loss amount from Income and Expenses group.
                NetSurplusTotal += NetSurplus(1)

                ' The GRF percentage comes from the same control for every slot, so changing it
                ' affects all slots on the next refresh.
                If GRF(1) <> "" Then
                    GRF_Current_YTD_Balance(1) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(1)
                    GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(1)
                Else
                    GRF_Current_YTD_Balance(1) = 0
                End If

                NetSurplus_After_GRF(1) = NetSurplus(1) - GRF_Current_YTD_Balance(1)
                NetSurplus_After_GRF_Total += NetSurplus_After_GRF(1)

                ' Adds the slot's unrealized balance as it stands, so it must be set before this
                ' runs.
                NetSurplus_After_Unrealized(1) = NetSurplus_After_GRF(1) + Net_Unrealized_Current_YTD_Balance(1)
                NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(1)

                ' Same annualized figure as slot 0, built from the surplus after GRF.
                Annualized_Net(1) = (NetSurplus_After_GRF(1) * 12) / Month(DateTimePicker1.Value)
                Annualized_Net_Total += Annualized_Net(1)
            End If
            myTable = Nothing
        Catch ex As Exception
            ' The error is rethrown for the caller to handle.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData, for slot 2. It reads dsProject3 and writes the project3 column of
    ''' BalanceSheet.
    ''' </summary>
    Private Sub ProcessData3()
        Try
            NetSurplus(2) = 0
            NetSurplus_After_GRF(2) = 0
            NetSurplus_After_Unrealized(2) = 0
            Annualized_Net(2) = 0
            Dim Debit As Boolean
            Dim TotalDebit As Double
            Dim TotalCredit As Double
            Dim TotalAmount As Double
            Dim totalIncomeAmount As Double = 0
            Dim totalExpensesAmount As Double = 0
            Dim i As Integer
            Dim myRow As DataRow
            Dim myTable As DataTable
            ' The table index 0 exists only after FillData has filled dsProject3.
            myTable = dsProject3.Tables(0)
            If myTable.Rows.Count > 0 Then
                For i = 0 To myTable.Rows.Count - 1
                    Debit = myTable.Rows(i).Item("debit")
                    TotalDebit = myTable.Rows(i).Item("total_debit")
                    TotalCredit = myTable.Rows(i).Item("total_credit")
                    TotalAmount = 0
                    If Debit = True Then
                        TotalAmount = TotalDebit - TotalCredit
                    Else
                        TotalAmount = TotalCredit - TotalDebit
                    End If
                    If TotalAmount <> 0 Then
                        myRow = myDataSetProcessed.BalanceSheet.NewRow
                        myRow("gl1_name") = myTable.Rows(i).Item("gl1_name")
                        myRow("gl2_nolevel") = myTable.Rows(i).Item("gl2_nolevel")
                        myRow("gl2_name") = myTable.Rows(i).Item("gl2_name")
                        myRow("gl3_nolevel") = myTable.Rows(i).Item("gl3_nolevel")
                        myRow("gl3_name") = myTable.Rows(i).Item("gl3_name")
                        myRow("gl4_code") = myTable.Rows(i).Item("gl4_code")
                        myRow("gl4_name") = myTable.Rows(i).Item("gl4_name")
                        ' The same sign rules apply as for the first two slots.
                        If myTable.Rows(i).Item("gl1_name") = "INCOME" Then
                            If Debit = False Then
                                totalIncomeAmount += TotalAmount
                                myRow("project3") = TotalAmount
                                myRow("total_amount") = TotalAmount
                            Else
                                totalIncomeAmount -= TotalAmount
                                myRow("project3") = TotalAmount * -1
                                myRow("total_amount") = TotalAmount * -1
                            End If
                        End If
                        If myTable.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If Debit = True Then
                                totalExpensesAmount += TotalAmount
                                myRow("project3") = TotalAmount
                                myRow("total_amount") = TotalAmount
                            Else
                                totalExpensesAmount -= TotalAmount
                                myRow("project3") = TotalAmount * -1
                                myRow("total_amount") = TotalAmount * -1
                            End If
                        End If
                        myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                    End If
                Next
                NetSurplus(2) = totalIncomeAmount - totalExpensesAmount 'To get the Profit & Loss amount from Income and Expenses group.
                NetSurplusTotal += NetSurplus(2)

                ' The GRF share is charged only when GRF(2) names an account, the same account
                ' FillData left out of this slot's query.
                If GRF(2) <> "" Then
                    GRF_Current_YTD_Balance(2) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(2)
                    GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(2)
                Else
                    GRF_Current_YTD_Balance(2) = 0
                End If

                NetSurplus_After_GRF(2) = NetSurplus(2) - GRF_Current_YTD_Balance(2)
                NetSurplus_After_GRF_Total += NetSurplus_After_GRF(2)

                ' The after-unrealized figure builds on the after-GRF value, so the GRF share is
                ' never counted twice.
                NetSurplus_After_Unrealized(2) = NetSurplus_After_GRF(2) + Net_Unrealized_Current_YTD_Balance(2)
                NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(2)

                ' Same annualized figure as the other slots.
                Annualized_Net(2) = (NetSurplus_After_GRF(2) * 12) / Month(DateTimePicker1.Value)
                Annualized_Net_Total += Annualized_Net(2)
            End If
            myTable = Nothing
        Catch ex As Exception
            ' The error is rethrown for the caller to handle.
            Throw
        End Try
    End Sub

#End Region

End Class
