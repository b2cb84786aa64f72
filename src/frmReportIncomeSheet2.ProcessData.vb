' Converts each project's per-account debit and credit totals, held in dsProject3 to dsProject10
' and their _Last twins, into rows of the BalanceSheet table in myDataSetProcessed, with amounts
' expressed in millions. The current-year methods put each amount in total_amount and in the
' projectK column chosen by column_position. The _Last methods put it only in total_amount_last.
' Each method first adds one row per account that is non-zero and mapped in dtConsolidated_Detail,
' then adds its project's element of the per-project arrays into running totals. The data sets,
' dtConsolidated_Detail and those arrays must be filled before these methods run, and the totals
' must start at zero, because nothing here computes or resets them.
Partial Public Class frmReportIncomeSheet2

    ''' <summary>
    ''' Builds BalanceSheet rows from the current-year account totals in dsProject3, then adds the
    ''' third project's figures to the running totals. column_position does not change what is read,
    ''' only which projectK column receives each amount. For example, ProcessData_Project3(1) puts
    ''' dsProject3's amounts under project1.
    ''' </summary>
    Private Sub ProcessData_Project3(ByVal column_position As Integer)
        ' Several of these locals are assigned but never read. Only idgl4, the debit flag, the two
        ' totals and total_amount shape the rows.
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            ' This local hides the form's own myTable field, so the table the constructor creates
            ' for that field is not touched by this method.
            Dim myTable As DataTable
            ' Only the first table of the data set is read. If the data set holds no table,
            ' Tables(0) throws, the catch shows the message, and neither rows nor totals are
            ' added.
            myTable = dsProject3.Tables(0)
            With myTable
                ' An empty table skips the whole block, including the totals below. A project
                ' whose data set has no rows therefore adds nothing to ProjectNetSurplus_Total or
                ' the other totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' Each row must carry idgl4, debit, total_debit and total_credit. A DBNull
                        ' in either total fails the conversion to Double; the catch then ends the
                        ' loop, keeps the rows already added and skips the totals.
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' The debit flag marks accounts whose normal side is debit. Those take
                        ' debit less credit and the rest take credit less debit, so a positive
                        ' figure always means a balance on the account's normal side. Example:
                        ' flag False, debit 200,000 and credit 950,000 gives 750,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Multiplying by 0.000001 expresses the amount in millions, and rounding
                        ' to six places keeps it exact to a whole unit. For example, 750,000
                        ' becomes 0.75 and 1,234,567.40 becomes 1.234567. An amount smaller than
                        ' half a unit, such as 0.30, becomes 0.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Accounts whose debits and credits cancel, or whose amount rounds to
                        ' zero, get no row for this project.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Finds the account's consolidated heading by its idgl4 text. An
                            ' account with no row in dtConsolidated_Detail is left out even when
                            ' its amount is non-zero, and when several rows match only the first
                            ' is used.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' Each account gets its own new row. Rows for the same account
                                ' from different projects are not merged here; they share gl1_name
                                ' and gl3_name and differ in which projectK column holds the
                                ' amount.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                ' gl3_name takes the consolidated title rather than the account's
                                ' own name, so accounts mapped to one title carry the same
                                ' heading.
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' total_amount repeats the project column's figure. Summing
                                ' total_amount over the rows of one title therefore gives that
                                ' title's figure across all projects processed in the run.
                                rowBalanceSheet("total_amount") = total_amount
                                ' Values 1 to 10 pick the column. Any other value still adds the
                                ' row with total_amount set but leaves every projectK column
                                ' empty.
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
                                ' Each row is added as soon as it is built, so rows from earlier
                                ' accounts stay in the table if a later row throws.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject3.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(2)
                    ' Index 2 matches the third setting in Get_GRF_Values
                    ' (report_consolidated_grf_3 and report_consolidated_net_3). These arrays are
                    ' only read here, so the earlier report steps must already have stored this
                    ' run's figures in them.
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(2)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(2)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(2)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(2)
                    ' The totals are only added to, never reset, so they must be zero before a
                    ' run. Calling this method twice in one run counts the project twice.
                    Annualized_Total = Annualized_Total + Annualized(2)

                End If
            End With
        Catch ex As Exception
            ' A failure only shows its message and returns normally. The report run then carries
            ' on with this project partly applied or not applied at all.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject3 and slot 2.
    ''' </summary>
    Private Sub ProcessData_Project3_Last()
        ' These locals mirror the current-year method, but the last-year pass keeps only the
        ' amount and fills no project column.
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
            ' Reads the third project's last-year data set. As in the current year, only its first
            ' table is used, and a missing table ends the method through the catch.
            myTable = dsProject3_Last.Tables(0)
            With myTable
                ' An empty table skips both the rows and the additions to the _Last totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' Uses the same normal-side rule as the current year, so both years are
                        ' signed alike and can be compared. Example: flag True, debit 3,000,000
                        ' and credit 1,200,000 gives 1,800,000, which is 1.8 after scaling.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same scaling to millions at six places. For example,
                        ' 12,345,678.90 becomes 12.345679, and 0.49 becomes 0, so that account is
                        ' skipped.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Looks up the same dtConsolidated_Detail table as the current year,
                            ' so an account gets the same gl1_name and title in both years.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Only total_amount_last is set. total_amount and every projectK
                                ' column stay empty on these rows, so last year shows as one
                                ' consolidated figure and not per project.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds index 2 of each _Last array, the third project's last-year figures,
                    ' into the _Last totals. Like the current-year totals, these only grow and
                    ' need a zero start.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(2)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(2)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(2)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(2)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(2)
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(2)
                End If
            End With
        Catch ex As Exception
            ' As in the current-year pass, an error shows a message and stops this project's
            ' last-year rows and totals where it struck.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData_Project3, but it reads dsProject4 and index 3 of the per-project
    ''' arrays. column_position again only picks the projectK column that receives each amount.
    ''' </summary>
    Private Sub ProcessData_Project4(ByVal column_position As Integer)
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
            ' Only the first table is read; a data set without tables throws here and the catch
            ' ends the method.
            myTable = dsProject4.Tables(0)
            With myTable
                ' No rows means no BalanceSheet rows and no additions to the totals for the fourth
                ' project.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' A DBNull in total_debit or total_credit fails the Double conversion and
                        ' stops the loop through the catch, keeping the rows already added.
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Credit-normal example: flag False, debit 50,000 and credit 20,000 gives
                        ' 20,000 less 50,000, which is -30,000. A negative figure means the
                        ' balance sits against the account's normal side.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Scaled to millions: -30,000 becomes -0.03, and 999.99 becomes
                        ' 0.00099999, which rounds to 0.001.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Skips amounts that are zero after rounding, so tiny leftovers of under
                        ' half a unit leave no row.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Accounts missing from dtConsolidated_Detail are dropped here,
                            ' whatever their amount.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' Builds one new row per account; it is not merged with rows other
                                ' projects added for the same account.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' total_amount mirrors the project column, which lets a total
                                ' across projects be taken from one column.
                                rowBalanceSheet("total_amount") = total_amount
                                ' column_position 1 to 10 names the target column. For example, a
                                ' value of 2 puts dsProject4's amounts under project2, and a value
                                ' outside that range fills no project column.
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
                                ' The row goes into the table at once, so it survives a failure on
                                ' a later account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject4.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(3)
                    ' Index 3 matches the fourth setting in Get_GRF_Values
                    ' (report_consolidated_grf_4 and report_consolidated_net_4). Its values must
                    ' have been stored earlier in the run.
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(3)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(3)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(3)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(3)
                    ' The totals accumulate across every project method called in the run and are
                    ' never cleared here.
                    Annualized_Total = Annualized_Total + Annualized(3)

                End If
            End With
        Catch ex As Exception
            ' A failure shows its message and returns normally, so later projects are still
            ' processed.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject4 and slot 3.
    ''' </summary>
    Private Sub ProcessData_Project4_Last()
        ' Last-year counterpart for the fourth project. It writes only total_amount_last and adds
        ' to the _Last totals.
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
            ' Only the first table of dsProject4_Last is used.
            myTable = dsProject4_Last.Tables(0)
            With myTable
                ' An empty table leaves both the last-year rows and the _Last totals for this
                ' project unchanged.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The same normal-side rule as the current year keeps the two years' signs
                        ' comparable.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' The same scaling applies: 1,000,000.00 becomes 1, and 56,789.01 becomes
                        ' 0.056789.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Amounts that round to zero get no last-year row.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping table, so unmapped accounts are left out of
                            ' last year just as of this year.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Sets no projectK column, so the last-year figure is one
                                ' consolidated amount per row.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds index 3 of each _Last array, the fourth project's last-year figures.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(3)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(3)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(3)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(3)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(3)
                    ' The _Last totals only grow, so a second call in the same run counts the
                    ' project twice.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(3)
                End If
            End With
        Catch ex As Exception
            ' An error shows a message and leaves this project's last-year part incomplete.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other current-year methods, but it reads dsProject5 and index 4 of the
    ''' per-project arrays.
    ''' </summary>
    Private Sub ProcessData_Project5(ByVal column_position As Integer)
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
            ' Reads the first table of dsProject5 only; a data set without tables ends the method
            ' in the catch.
            myTable = dsProject5.Tables(0)
            With myTable
                ' With no rows, the fifth project adds neither rows nor totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' idgl4 is later used as text in the lookup filter, so it is matched as a
                        ' string against dtConsolidated_Detail.
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' A debit-normal example: debit 4,200,000 and credit 700,000 gives
                        ' 3,500,000. With the flag False, the same totals would give -3,500,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' 3,500,000 becomes 3.5 after scaling. Six places keep every whole unit,
                        ' since one unit is 0.000001.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Zero and near-zero balances are dropped, so accounts with no net
                        ' movement do not show for this project.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Only accounts present in dtConsolidated_Detail get a row, and only
                            ' the first match supplies the names.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' Adds a fresh row per account; other projects add their own rows
                                ' for the same account.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' total_amount carries the same figure as the chosen projectK
                                ' column.
                                rowBalanceSheet("total_amount") = total_amount
                                ' Picks the projectK column from column_position; a value outside
                                ' 1 to 10 leaves only total_amount set.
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
                                ' Rows are added one by one and stay in the table if a later row
                                ' throws.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject5.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(4)
                    ' Index 4 matches the fifth setting in Get_GRF_Values
                    ' (report_consolidated_grf_5 and report_consolidated_net_5), filled earlier in
                    ' the run.
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(4)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(4)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(4)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(4)
                    ' The totals are only added to here; their starting value is up to the caller.
                    Annualized_Total = Annualized_Total + Annualized(4)

                End If
            End With
        Catch ex As Exception
            ' An error is shown and the method returns, with any rows already added kept.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject5 and slot 4.
    ''' </summary>
    Private Sub ProcessData_Project5_Last()
        ' Last-year counterpart for the fifth project. It reads dsProject5_Last and index 4 of the
        ' _Last arrays.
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
            ' Only the first table of dsProject5_Last is used, and a missing table ends the method
            ' in the catch.
            myTable = dsProject5_Last.Tables(0)
            With myTable
                ' An empty table adds nothing to the rows or to the _Last totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The debit flag decides the sign exactly as in the current-year pass.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: credit 2,500,000 less debit 400,000 on a credit-normal account
                        ' gives 2,100,000, which becomes 2.1.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Amounts that round to zero get no last-year row.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Titles come from the same mapping as this year's rows, so both years
                            ' line up under one heading.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Only the last-year amount is set; no project column is filled
                                ' for last year.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds the fifth project's last-year figures, index 4 of each _Last array.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(4)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(4)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(4)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(4)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(4)
                    ' Like the other _Last totals, Annualized_Last_Total only grows here.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(4)
                End If
            End With
        Catch ex As Exception
            ' A failure is shown and the method returns; rows added before it stay.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other current-year methods, but it reads dsProject6 and index 5 of the
    ''' per-project arrays.
    ''' </summary>
    Private Sub ProcessData_Project6(ByVal column_position As Integer)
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
            ' Reads only the first table of dsProject6.
            myTable = dsProject6.Tables(0)
            With myTable
                ' No rows means nothing is added for the sixth project, the totals included.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' A DBNull in any of these fields fails its conversion and sends control
                        ' to the catch.
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' The sign follows the account's normal side: debit less credit when the
                        ' flag is True, otherwise credit less debit.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 8,765,432.10 becomes 8.76543210, which rounds to 8.765432.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Only non-zero amounts become rows.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Unmapped accounts are left out; mapped ones take the first matching
                            ' row's names.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' One new row per account, kept apart from other projects' rows.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Sets total_amount as well as the chosen project column.
                                rowBalanceSheet("total_amount") = total_amount
                                ' column_position selects the column. For example, 6 puts
                                ' dsProject6's amounts under project6, and 11 or 0 fill no project
                                ' column.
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
                                ' The row is added immediately and stays if a later account fails.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject6.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(5)
                    ' Index 5 matches the sixth setting in Get_GRF_Values
                    ' (report_consolidated_grf_6 and report_consolidated_net_6).
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(5)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(5)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(5)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(5)
                    ' The totals keep growing across every project method in the run.
                    Annualized_Total = Annualized_Total + Annualized(5)

                End If
            End With
        Catch ex As Exception
            ' A failure only shows a message, and the run goes on.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject6 and slot 5.
    ''' </summary>
    Private Sub ProcessData_Project6_Last()
        ' Last-year counterpart for the sixth project, working on dsProject6_Last and index 5 of
        ' the _Last arrays.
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
            ' Only the first table of dsProject6_Last is read.
            myTable = dsProject6_Last.Tables(0)
            With myTable
                ' An empty table leaves both the last-year rows and the _Last totals unchanged.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' A DBNull total fails its conversion and ends the loop through the catch.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: -125,000 becomes -0.125, while -0.40 becomes 0 and is skipped.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same consolidated mapping, so unmapped accounts are dropped
                            ' for last year too.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Fills total_amount_last alone, with no project column.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds index 5 of each _Last array, the sixth project's last-year figures.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(5)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(5)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(5)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(5)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(5)
                    ' The _Last totals need a zero start, since they are only added to.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(5)
                End If
            End With
        Catch ex As Exception
            ' An error is shown and the sixth project's last-year part stops where the error
            ' struck.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other current-year methods, but it reads dsProject7 and index 6 of the
    ''' per-project arrays.
    ''' </summary>
    Private Sub ProcessData_Project7(ByVal column_position As Integer)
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
            ' Only the first table of dsProject7 is used.
            myTable = dsProject7.Tables(0)
            With myTable
                ' Without rows, the seventh project adds neither rows nor totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The debit column converts to Boolean, so a numeric 1 reads as True and 0
                        ' as False.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Debit-normal accounts take debit less credit, and all others take credit
                        ' less debit.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 640,000 becomes 0.64, and 0.0000004 rounds to 0.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Finds the mapping row for this account; if there is none, no row is
                            ' made.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' Each account gets a separate new row.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' total_amount holds the same figure as the chosen project column.
                                rowBalanceSheet("total_amount") = total_amount
                                ' column_position fixes where the amount appears; an out-of-range
                                ' value fills no project column.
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
                                ' Added immediately, so the row is kept if a later account fails.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject7.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(6)
                    ' Index 6 matches the seventh setting in Get_GRF_Values
                    ' (report_consolidated_grf_7 and report_consolidated_net_7).
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(6)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(6)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(6)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(6)
                    ' The totals are cumulative and are not reset by this method.
                    Annualized_Total = Annualized_Total + Annualized(6)

                End If
            End With
        Catch ex As Exception
            ' A failure is reported by message box and the method returns normally.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject7 and slot 6.
    ''' </summary>
    Private Sub ProcessData_Project7_Last()
        ' Last-year counterpart for the seventh project, using dsProject7_Last and index 6 of the
        ' _Last arrays.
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
            ' Reads the first table of dsProject7_Last only.
            myTable = dsProject7_Last.Tables(0)
            With myTable
                ' An empty table skips both the last-year rows and the _Last totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The same normal-side rule gives the sign, so both years compare
                        ' directly.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 15,000,000 becomes 15, and 1.49 becomes 0.00000149, which
                        ' rounds to 0.000001.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Unmapped accounts get no last-year row.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Only total_amount_last is filled on these rows.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds the seventh project's last-year figures, index 6 of each _Last array.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(6)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(6)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(6)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(6)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(6)
                    ' These totals only grow during a run.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(6)
                End If
            End With
        Catch ex As Exception
            ' An error is shown and the method returns with any rows already added kept.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other current-year methods, but it reads dsProject8 and index 7 of the
    ''' per-project arrays.
    ''' </summary>
    Private Sub ProcessData_Project8(ByVal column_position As Integer)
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
            ' Only the first table of dsProject8 is read.
            myTable = dsProject8.Tables(0)
            With myTable
                ' No rows means no rows and no totals for the eighth project.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' A DBNull in the flag or in either total fails its conversion and sends
                        ' control to the catch.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Example: a credit-normal account with credit 90,000 and debit 90,000
                        ' gives 0, so no row is added for it.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 2,000,000.60 becomes 2.0000006, which rounds to 2.000001.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Matches the account in dtConsolidated_Detail by its idgl4 text.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' A separate row per account and project.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Sets total_amount alongside the chosen project column.
                                rowBalanceSheet("total_amount") = total_amount
                                ' column_position picks the projectK column; values outside 1 to
                                ' 10 fill none.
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
                                ' Each row is kept as soon as it is added.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject8.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(7)
                    ' Index 7 matches the eighth setting in Get_GRF_Values
                    ' (report_consolidated_grf_8 and report_consolidated_net_8).
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(7)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(7)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(7)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(7)
                    ' The totals add up across all project methods called in a run.
                    Annualized_Total = Annualized_Total + Annualized(7)

                End If
            End With
        Catch ex As Exception
            ' A failure shows its message and leaves the eighth project partly applied.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject8 and slot 7.
    ''' </summary>
    Private Sub ProcessData_Project8_Last()
        ' Last-year counterpart for the eighth project, using dsProject8_Last and index 7 of the
        ' _Last arrays.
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
            ' Only the first table of dsProject8_Last is used.
            myTable = dsProject8_Last.Tables(0)
            With myTable
                ' An empty table adds nothing, the _Last totals included.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The debit flag sets the sign as in the current-year pass.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' The same scaling to millions at six places applies.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Unmapped accounts are skipped.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Only the last-year amount column is set.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds index 7 of each _Last array, the eighth project's last-year figures.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(7)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(7)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(7)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(7)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(7)
                    ' The _Last totals are only added to here.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(7)
                End If
            End With
        Catch ex As Exception
            ' An error is shown and the method returns.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other current-year methods, but it reads dsProject9 and index 8 of the
    ''' per-project arrays.
    ''' </summary>
    Private Sub ProcessData_Project9(ByVal column_position As Integer)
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
            ' Only the first table of dsProject9 is read.
            myTable = dsProject9.Tables(0)
            With myTable
                ' Without rows, nothing is added for the ninth project.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The flag chooses which side is subtracted in the lines below.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Example: a debit-normal account with debit 300,000 and credit 1,100,000
                        ' gives -800,000, which becomes -0.8 after scaling.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Rounding to six places at millions keeps whole units.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Accounts missing from the mapping table get no row.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' A new, unmerged row for this account and project.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' total_amount repeats the column value.
                                rowBalanceSheet("total_amount") = total_amount
                                ' The projectK column is picked by column_position, and an
                                ' out-of-range value fills none.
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
                                ' The row is added at once.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject9.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(8)
                    ' Index 8 matches the ninth setting in Get_GRF_Values
                    ' (report_consolidated_grf_9 and report_consolidated_net_9).
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(8)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(8)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(8)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(8)
                    ' The totals keep accumulating across the run.
                    Annualized_Total = Annualized_Total + Annualized(8)

                End If
            End With
        Catch ex As Exception
            ' A failure is shown and processing of other projects continues.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject9 and slot 8.
    ''' </summary>
    Private Sub ProcessData_Project9_Last()
        ' Last-year counterpart for the ninth project, using dsProject9_Last and index 8 of the
        ' _Last arrays.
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
            ' Only the first table of dsProject9_Last is used.
            myTable = dsProject9_Last.Tables(0)
            With myTable
                ' An empty table skips the rows and the _Last totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The same sign rule as the current year applies.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Amounts are scaled to millions and rounded away from zero at six places.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping table as this year's rows.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Only total_amount_last is filled.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds the ninth project's last-year figures, index 8 of each _Last array.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(8)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(8)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(8)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(8)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(8)
                    ' These totals only grow.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(8)
                End If
            End With
        Catch ex As Exception
            ' An error is shown and the method returns.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other current-year methods, but it reads dsProject10 and index 9, the last
    ''' element of the ten-element arrays.
    ''' </summary>
    Private Sub ProcessData_Project10(ByVal column_position As Integer)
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
            ' Only the first table of dsProject10 is read.
            myTable = dsProject10.Tables(0)
            With myTable
                ' No rows means no rows and no totals for the tenth project.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' A DBNull in any read field fails its conversion and ends the loop
                        ' through the catch.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Debit-normal accounts take debit less credit, and the rest credit less
                        ' debit.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 43,210 becomes 0.04321.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Unmapped accounts are dropped.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                ' One new row per account.
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Sets total_amount with the same figure as the project column.
                                rowBalanceSheet("total_amount") = total_amount
                                ' column_position 1 to 10 picks the projectK column; for example,
                                ' 10 puts dsProject10's amounts under project10.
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
                                ' Rows stay in the table once added.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject10.
                    ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(9)
                    ' Index 9 matches the tenth setting in Get_GRF_Values
                    ' (report_consolidated_grf_10 and report_consolidated_net_10).
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(9)
                    NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(9)
                    Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(9)
                    NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(9)
                    ' The totals accumulate here and are never reset by this method.
                    Annualized_Total = Annualized_Total + Annualized(9)

                End If
            End With
        Catch ex As Exception
            ' A failure is shown and the method returns normally.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject10 and slot 9.
    ''' </summary>
    Private Sub ProcessData_Project10_Last()
        ' Last-year counterpart for the tenth project, using dsProject10_Last and index 9 of the
        ' _Last arrays.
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
            ' Only the first table of dsProject10_Last is used.
            myTable = dsProject10_Last.Tables(0)
            With myTable
                ' An empty table adds nothing to the rows or the _Last totals.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' The debit flag sets the sign just as for the current year.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' The same scaling: 5,500,000 becomes 5.5.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' The same mapping lookup; unmapped accounts get no row.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Fills total_amount_last only, with no project column.
                                rowBalanceSheet("total_amount_last") = total_amount
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Adds index 9 of each _Last array, the tenth project's last-year figures.
                    ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(9)
                    GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(9)
                    NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(9)
                    Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(9)
                    NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(9)
                    ' The _Last totals must start at zero, as they are only added to.
                    Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(9)
                End If
            End With
        Catch ex As Exception
            ' An error is shown and the method returns with any rows already added kept.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
