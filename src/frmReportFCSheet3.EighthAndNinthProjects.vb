' Turns the ledger balances of project slots 8 and 9 into rows of the BalanceSheet table in
' myDataSetProcessed: one row for each account that maps to a consolidated title, plus one
' undivided-profits row per call. Each current-period method reads its project's first dataset
' table, scales each balance to millions and looks the account up in dtConsolidated_Detail. It
' then adds the amount to the row, to the project's slots in Liabilities_Equity and Equity, and to
' running totals split by column position. The previous-period method does the same from
' dsProject8_Last into the _last columns. All of them read dtConsolidated_Detail,
' dtUndividedProfits and the ProjectNetSurplus arrays, which must be filled before they run.
Imports MySql.Data.MySqlClient
Imports PririBex.clsMain
Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' column_position chooses where project 8's figures land, not which project is read: the data
    ''' always comes from dsProject8 and slot index 7. Each call adds rows without removing earlier
    ''' ones, so two calls for the same column put two sets of rows in the table.
    ''' </summary>
    Private Sub ProcessData_Project8(ByVal column_position As Integer)
        ' Any failure is rethrown unchanged to the caller. Rows already added to BalanceSheet and
        ' amounts already added to the totals before the failure stay in place.
        Try
            ' Assigning Nothing sets these Decimal slots to 0. Index 7 holds project 8. The Total_
            ' fields are not reset here, so they keep adding across calls until something else
            ' sets them to 0.
            Liabilities_Equity(7) = Nothing
            Equity(7) = Nothing
            Dim dt As DataTable

            ' Only the first table of the dataset is read, and each of its rows must carry idgl4,
            ' debit, total_debit and total_credit. An empty table skips both the account rows and
            ' the undivided-profits row.
            dt = dsProject8.Tables(0)
            If dt.Rows.Count > 0 Then
                Dim i As Integer
                Dim idgl4 As String
                Dim debit_credit As Boolean
                Dim total_credit As Double
                Dim total_debit As Double
                Dim total_amount As Double
                For i = 0 To dt.Rows.Count - 1
                    ' Each cell is converted by assignment to the local's type, so a null cell
                    ' makes the conversion fail and the method rethrows.
                    idgl4 = dt.Rows(i)("idgl4")
                    debit_credit = dt.Rows(i)("debit")
                    total_debit = dt.Rows(i)("total_debit")
                    total_credit = dt.Rows(i)("total_credit")
                    total_amount = 0
                    ' The debit flag decides which side is positive. Example: debit 500 and credit
                    ' 200 give 300 when the flag is True and -300 when it is False.
                    If debit_credit = True Then
                        total_amount = total_debit - total_credit
                    Else
                        total_amount = total_credit - total_debit
                    End If
                    ' Balances are shown in millions, rounded to six places away from zero.
                    ' Example: credit 3,000,000 and debit 1,750,000 on a credit-side account give
                    ' 1,250,000, stored as 1.25.
                    total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                    ' The test runs after scaling, so a balance under half a unit rounds to 0 and
                    ' gets no row and no share of the totals. Example: 0.4 becomes 0.0000004, then
                    ' 0.
                    If total_amount <> 0 Then
                        Dim idgl3 As String = ""
                        Dim gl1_name As String
                        ' Only the first matching consolidated row is used. An account with no
                        ' match is left out of the report and out of every total.
                        Dim ArrayCodeConsolidated() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If ArrayCodeConsolidated.Count > 0 Then
                            Dim myRow As DataRow
                            ' NewRow only builds a row with the table's columns. The row joins the
                            ' table at Rows.Add below, and any column this method never sets keeps
                            ' its default.
                            myRow = myDataSetProcessed.BalanceSheet.NewRow
                            ' gl1_name comes from the mapping row, not from the project data, and
                            ' it decides which totals the amount joins below.
                            gl1_name = ArrayCodeConsolidated(0)("gl1_name")
                            myRow("gl1_name") = ArrayCodeConsolidated(0)("gl1_name")
                            myRow("gl3_name") = ArrayCodeConsolidated(0)("consolidated_title")
                            ' Positions 1 to 5 feed total_amount and anything above 5 feeds
                            ' other_total_amount. The project column below is filled only for
                            ' positions 1 to 10. Outside that range the row still counts in the
                            ' totals.
                            If column_position > 5 Then
                                myRow("other_total_amount") = total_amount
                            Else
                                myRow("total_amount") = total_amount
                            End If
                            Select Case column_position
                                Case 1
                                    myRow("project1") = total_amount
                                Case 2
                                    myRow("project2") = total_amount
                                Case 3
                                    myRow("project3") = total_amount
                                Case 4
                                    myRow("project4") = total_amount
                                Case 5
                                    myRow("project5") = total_amount
                                Case 6
                                    myRow("project6") = total_amount
                                Case 7
                                    myRow("project7") = total_amount
                                Case 8
                                    myRow("project8") = total_amount
                                Case 9
                                    myRow("project9") = total_amount
                                Case 10
                                    myRow("project10") = total_amount
                            End Select
                            ' Rows are added in project-data order, one per mapped account, so an
                            ' account listed twice in the project data yields two rows.
                            myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                            ' The liabilities-plus-equity total also takes equity and fund
                            ' contributions, so those two classes count in both totals. Names must
                            ' match exactly, including case.
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity(7) = Liabilities_Equity(7) + total_amount
                                If column_position > 5 Then
                                    Total_Liabilities_Equity_Other += total_amount
                                Else
                                    Total_Liabilities_Equity += total_amount
                                End If
                            End If
                            ' Worked example at position 3: an EQUITY row of 2.5 adds 2.5 to
                            ' Liabilities_Equity(7), Total_Liabilities_Equity, Equity(7) and
                            ' Total_Equity. A LIABILITIES row of 2.5 adds only to the first two,
                            ' and any other gl1_name adds to none.
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity(7) = Equity(7) + total_amount
                                If column_position > 5 Then
                                    Total_Equity_Other += total_amount
                                Else
                                    Total_Equity += total_amount
                                End If
                            End If

                        End If
                    End If
                Next
                ' The mutation sum starts at 0 on each call and stays unscaled until it is joined
                ' with the net surplus.
                Dim total_mutation As Double = 0
                Dim idgl4_first As String = Nothing
                Dim idgl4_final As String = Nothing
                Dim idproject As Integer = project_id_array(7)
                Dim dt_grade As DataTable
                ' dtUndividedProfits is shared with the other project methods. This method only
                ' reads it, and setting dt_grade to Nothing below drops the local reference
                ' without touching the table.
                dt_grade = dtUndividedProfits
                ' The table must hold at least two rows whenever it holds any, because row 0 and
                ' row 1 each name one account for this project's column. With no rows, both ids
                ' stay Nothing.
                If dt_grade.Rows.Count > 0 Then
                    ' Concatenating with "" turns a null cell into a string instead of failing the
                    ' conversion.
                    idgl4_first = dt_grade.Rows(0)("project8_idgl4") & ""
                    idgl4_final = dt_grade.Rows(1)("project8_idgl4") & ""
                End If
                dt_grade = Nothing

                Dim total_amount_mutation As Double
                Dim idgl4_mutation As String
                Dim debit_credit_mutation As Boolean
                Dim total_credit_mutation As Double
                Dim total_debit_mutation As Double
                ' This is the same table as dt above, scanned a second time. The first pass builds
                ' the account rows, and this pass only sums the two undivided-profits accounts.
                Dim dtReport As DataTable = dsProject8.Tables(0)
                If dtReport.Rows.Count > 0 Then
                    For y = 0 To dtReport.Rows.Count - 1
                        idgl4_mutation = dtReport.Rows(y)("idgl4")
                        debit_credit_mutation = dtReport.Rows(y)("debit")
                        total_debit_mutation = dtReport.Rows(y)("total_debit")
                        total_credit_mutation = dtReport.Rows(y)("total_credit")
                        total_amount_mutation = 0
                        ' Only the two accounts named in the undivided-profits table add to the
                        ' mutation. They are summed from every row of the project data, whether or
                        ' not they map to a consolidated title and whether or not their scaled
                        ' balance rounds to zero.
                        If idgl4_mutation = idgl4_first Or idgl4_mutation = idgl4_final Then
                            If debit_credit_mutation = True Then
                                total_amount_mutation = total_debit_mutation - total_credit_mutation
                            Else
                                total_amount_mutation = total_credit_mutation - total_debit_mutation
                            End If
                            ' Example: a credit-side account with credit 800,000 and debit 300,000
                            ' adds 500,000 here, unscaled. If both named ids are the same account,
                            ' each of its rows still adds only once, because the test joins the
                            ' two comparisons with Or.
                            total_mutation = total_mutation + total_amount_mutation
                        End If
                    Next
                End If
                dtReport = Nothing
                ' total_net_surplus is a Decimal, so each result assigned to it on the next two
                ' lines is converted to Decimal.
                Dim total_net_surplus As Decimal
                total_net_surplus = 0
                ' ProjectNetSurplus(7) and the mutation sum are both still unscaled here; they are
                ' converted to millions once, on their sum. Example: 900,000 plus 100,000 gives
                ' 1,000,000, which is stored as 1.
                total_net_surplus = ProjectNetSurplus(7) + total_mutation
                total_net_surplus = Math.Round(total_net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)
                Dim myRowSurplus As DataRow
                ' This row is added even when its amount is 0, unlike the account rows above. It
                ' is added only when the project data has at least one row.
                myRowSurplus = myDataSetProcessed.BalanceSheet.NewRow
                myRowSurplus("gl1_name") = "EQUITY"
                myRowSurplus("gl3_name") = "UNDIVIDED PROFITS"
                ' The undivided-profits row follows the same split as the account rows: positions
                ' above 5 use other_total_amount, the rest use total_amount, and the matching
                ' projectN column is set only for positions 1 to 10.
                If column_position > 5 Then
                    myRowSurplus("other_total_amount") = total_net_surplus
                Else
                    myRowSurplus("total_amount") = total_net_surplus
                End If
                Select Case column_position
                    Case 1
                        myRowSurplus("project1") = total_net_surplus
                    Case 2
                        myRowSurplus("project2") = total_net_surplus
                    Case 3
                        myRowSurplus("project3") = total_net_surplus
                    Case 4
                        myRowSurplus("project4") = total_net_surplus
                    Case 5
                        myRowSurplus("project5") = total_net_surplus
                    Case 6
                        myRowSurplus("project6") = total_net_surplus
                    Case 7
                        myRowSurplus("project7") = total_net_surplus
                    Case 8
                        myRowSurplus("project8") = total_net_surplus
                    Case 9
                        myRowSurplus("project9") = total_net_surplus
                    Case 10
                        myRowSurplus("project10") = total_net_surplus
                End Select
                ' Exactly one undivided-profits row is added per call, after all of this project's
                ' account rows.
                myDataSetProcessed.BalanceSheet.Rows.Add(myRowSurplus)

                ' Positions above 5 send the surplus to both _Other totals, mirroring the two
                ' totals in the Else branch.
                If column_position > 5 Then
                    Total_Liabilities_Equity_Other += total_net_surplus
                    Total_Equity_Other += total_net_surplus
                Else
                    ' Undivided profits count as equity, so they go into both the equity total and
                    ' the liabilities-plus-equity total, as well as this project's slots.
                    Total_Liabilities_Equity += total_net_surplus
                    Total_Equity += total_net_surplus
                End If
                ' The per-project slots take the surplus at every column position, so
                ' Liabilities_Equity(7) and Equity(7) end as this project's full totals, undivided
                ' profits included.
                Liabilities_Equity(7) += total_net_surplus
                Equity(7) += total_net_surplus
            End If
            dt = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors ProcessData_Project8 for the previous period: it reads dsProject8_Last and
    ''' ProjectNetSurplus_Last(7) and writes only the _last amount columns. column_position still
    ''' chooses between total_amount_last and other_total_amount_last and decides which running
    ''' totals grow. No projectN column is set, so beyond the split at 5 the exact position makes no
    ''' difference.
    ''' </summary>
    Private Sub ProcessData_Project8_Last(ByVal column_position As Integer)
        Try
            ' Liabilities_Equity_Previous is a single value, not an array, and it is reset here.
            ' After this call it holds only project 8's previous-period total.
            Liabilities_Equity_Previous = 0

            ' Equity_Last(7) is set to 0 so that it ends holding project 8's previous-period
            ' equity only.
            Equity_Last(7) = Nothing
            Dim dt As DataTable
            ' Previous-period balances come from a separate dataset with the same columns as
            ' dsProject8. If it is empty, nothing is added and Liabilities_Equity_Previous stays
            ' 0.
            dt = dsProject8_Last.Tables(0)
            If dt.Rows.Count > 0 Then
                Dim i As Integer
                Dim idgl4 As String
                Dim debit_credit As Boolean
                Dim total_credit As Double
                Dim total_debit As Double
                Dim total_amount As Double
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i)("idgl4")
                    debit_credit = dt.Rows(i)("debit")
                    total_debit = dt.Rows(i)("total_debit")
                    total_credit = dt.Rows(i)("total_credit")
                    total_amount = 0
                    If debit_credit = True Then
                        total_amount = total_debit - total_credit
                    Else
                        total_amount = total_credit - total_debit
                    End If
                    ' Scaling and the zero test match the current period, so a previous balance
                    ' that rounds to 0 at six places in millions gets no row either.
                    total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                    If total_amount <> 0 Then
                        Dim idgl3 As String = ""
                        Dim gl1_name As String
                        ' Both periods use the dtConsolidated_Detail mapping as it stands when the
                        ' method runs, so the period does not change an account's title.
                        Dim ArrayCodeConsolidated() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If ArrayCodeConsolidated.Count > 0 Then
                            Dim myRow As DataRow
                            myRow = myDataSetProcessed.BalanceSheet.NewRow
                            gl1_name = ArrayCodeConsolidated(0)("gl1_name")
                            myRow("gl1_name") = ArrayCodeConsolidated(0)("gl1_name")
                            myRow("gl3_name") = ArrayCodeConsolidated(0)("consolidated_title")
                            ' Previous-period rows fill only the _last amount columns. No
                            ' per-project column is set, so the project columns carry
                            ' current-period values only.
                            If column_position > 5 Then
                                myRow("other_total_amount_last") = total_amount
                            Else
                                myRow("total_amount_last") = total_amount
                            End If
                            ' A title with both a current and a previous balance ends up in two
                            ' rows: one with the current columns set and one with the _last
                            ' columns set.
                            myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                ' Unlike the current period, this sum goes to the single
                                ' Liabilities_Equity_Previous value rather than to a per-project
                                ' slot.
                                Liabilities_Equity_Previous = Liabilities_Equity_Previous + total_amount
                                If column_position > 5 Then
                                    Total_Liabilities_Equity_Last_Other += total_amount
                                Else
                                    Total_Liabilities_Equity_Last += total_amount
                                End If
                            End If
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity_Last(7) = Equity_Last(7) + total_amount
                                If column_position > 5 Then
                                    Total_Equity_Last_Other += total_amount
                                Else
                                    Total_Equity_Last += total_amount
                                End If
                            End If
                        End If
                    End If
                Next
                Dim total_mutation As Double = 0
                Dim idgl4_first As String = Nothing
                Dim idgl4_final As String = Nothing
                Dim idproject As Integer = project_id_array(7)
                Dim dt_grade As DataTable
                dt_grade = dtUndividedProfits
                If dt_grade.Rows.Count > 0 Then
                    ' The undivided-profits accounts come from the same two rows as in the current
                    ' period, so both periods sum the same two accounts, and the two-row
                    ' requirement holds here too.
                    idgl4_first = dt_grade.Rows(0)("project8_idgl4") & ""
                    idgl4_final = dt_grade.Rows(1)("project8_idgl4") & ""
                End If
                dt_grade = Nothing
                Dim total_amount_mutation As Double
                Dim idgl4_mutation As String
                Dim debit_credit_mutation As Boolean
                Dim total_credit_mutation As Double
                Dim total_debit_mutation As Double
                ' The mutation pass reads the previous-period table again, so the mutation covers
                ' previous-period balances only.
                Dim dtReport As DataTable = dsProject8_Last.Tables(0)
                If dtReport.Rows.Count > 0 Then
                    For y = 0 To dtReport.Rows.Count - 1
                        idgl4_mutation = dtReport.Rows(y)("idgl4")
                        debit_credit_mutation = dtReport.Rows(y)("debit")
                        total_debit_mutation = dtReport.Rows(y)("total_debit")
                        total_credit_mutation = dtReport.Rows(y)("total_credit")
                        total_amount_mutation = 0
                        If idgl4_mutation = idgl4_first Or idgl4_mutation = idgl4_final Then
                            If debit_credit_mutation = True Then
                                total_amount_mutation = total_debit_mutation - total_credit_mutation
                            Else
                                total_amount_mutation = total_credit_mutation - total_debit_mutation
                            End If
                            ' Example: a debit-side named account with debit 400,000 and credit
                            ' 150,000 adds 250,000, unscaled, to the previous-period mutation.
                            total_mutation = total_mutation + total_amount_mutation
                        End If
                    Next
                End If
                dtReport = Nothing
                Dim total_net_surplus As Decimal
                total_net_surplus = 0
                ' As in the current period, the prior surplus and its mutation sum are added
                ' unscaled, then converted to millions once.
                total_net_surplus = ProjectNetSurplus_Last(7) + total_mutation
                ' Example: a prior surplus of 750,000 and a mutation of 250,000 give 1,000,000,
                ' which is stored as 1.
                total_net_surplus = Math.Round(total_net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)
                Dim myRowSurplus As DataRow
                ' The previous-period surplus row is added even when its amount is 0, but only
                ' when dsProject8_Last has rows.
                myRowSurplus = myDataSetProcessed.BalanceSheet.NewRow
                myRowSurplus("gl1_name") = "EQUITY"
                myRowSurplus("gl3_name") = "UNDIVIDED PROFITS"
                If column_position > 5 Then
                    myRowSurplus("other_total_amount_last") = total_net_surplus
                Else
                    myRowSurplus("total_amount_last") = total_net_surplus
                End If

                myDataSetProcessed.BalanceSheet.Rows.Add(myRowSurplus)

                ' Above 5 the previous-period surplus goes to both _Last_Other totals; otherwise
                ' it goes to both _Last totals.
                If column_position > 5 Then
                    Total_Liabilities_Equity_Last_Other += total_net_surplus
                    Total_Equity_Last_Other += total_net_surplus
                Else
                    Total_Liabilities_Equity_Last += total_net_surplus
                    Total_Equity_Last += total_net_surplus
                End If

                ' Previous-period undivided profits count in both the liabilities-and-equity total
                ' and the equity total.
                Liabilities_Equity_Previous = Liabilities_Equity_Previous + total_net_surplus

                ' Equity_Last(7) ends as project 8's previous-period equity and fund contributions
                ' plus undivided profits.
                Equity_Last(7) += total_net_surplus


            End If
            dt = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as ProcessData_Project8, but for slot index 8: it reads dsProject9,
    ''' the project9_idgl4 column and ProjectNetSurplus(8). Because column_position is passed in,
    ''' project 9 can fill any report column, and it adds to the same shared running totals that
    ''' project 8 uses.
    ''' </summary>
    Private Sub ProcessData_Project9(ByVal column_position As Integer)
        Try
            ' Index 8 holds project 9. These slots are set to 0 before this project's rows add to
            ' them.
            Liabilities_Equity(8) = Nothing
            Equity(8) = Nothing
            Dim dt As DataTable

            ' Project 9's current-period rows come from dsProject9. An empty first table leaves
            ' Liabilities_Equity(8) and Equity(8) at 0 and adds no undivided-profits row.
            dt = dsProject9.Tables(0)
            If dt.Rows.Count > 0 Then
                Dim i As Integer
                Dim idgl4 As String
                Dim debit_credit As Boolean
                Dim total_credit As Double
                Dim total_debit As Double
                Dim total_amount As Double

                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i)("idgl4")
                    debit_credit = dt.Rows(i)("debit")
                    total_debit = dt.Rows(i)("total_debit")
                    total_credit = dt.Rows(i)("total_credit")
                    total_amount = 0
                    If debit_credit = True Then
                        total_amount = total_debit - total_credit
                    Else
                        total_amount = total_credit - total_debit
                    End If
                    ' Scaled to millions as for project 8. Example: a debit-side balance with
                    ' debit 2,000,000 and credit 500,000 gives 1,500,000, stored as 1.5.
                    total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                    If total_amount <> 0 Then
                        Dim idgl3 As String = ""
                        Dim gl1_name As String
                        ' An account missing from dtConsolidated_Detail is skipped here exactly as
                        ' for project 8, with no row and no share of the totals.
                        Dim ArrayCodeConsolidated() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If ArrayCodeConsolidated.Count > 0 Then
                            Dim myRow As DataRow
                            myRow = myDataSetProcessed.BalanceSheet.NewRow
                            gl1_name = ArrayCodeConsolidated(0)("gl1_name")
                            myRow("gl1_name") = ArrayCodeConsolidated(0)("gl1_name")
                            myRow("gl3_name") = ArrayCodeConsolidated(0)("consolidated_title")
                            ' At position 8, for example, the amount goes to other_total_amount
                            ' and to project8, even though the data belongs to project 9.
                            If column_position > 5 Then
                                myRow("other_total_amount") = total_amount
                            Else
                                myRow("total_amount") = total_amount
                            End If
                            Select Case column_position
                                Case 1
                                    myRow("project1") = total_amount
                                Case 2
                                    myRow("project2") = total_amount
                                Case 3
                                    myRow("project3") = total_amount
                                Case 4
                                    myRow("project4") = total_amount
                                Case 5
                                    myRow("project5") = total_amount
                                Case 6
                                    myRow("project6") = total_amount
                                Case 7
                                    myRow("project7") = total_amount
                                Case 8
                                    myRow("project8") = total_amount
                                Case 9
                                    myRow("project9") = total_amount
                                Case 10
                                    myRow("project10") = total_amount
                            End Select
                            myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                            ' A LIABILITIES, EQUITY or FUND CONTRIBUTIONS amount joins slot 8 and,
                            ' depending on position, either Total_Liabilities_Equity or its _Other
                            ' counterpart.
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity(8) = Liabilities_Equity(8) + total_amount
                                If column_position > 5 Then
                                    Total_Liabilities_Equity_Other += total_amount
                                Else
                                    Total_Liabilities_Equity += total_amount
                                End If

                            End If
                            ' Only EQUITY and FUND CONTRIBUTIONS reach the equity slot and totals,
                            ' so these amounts count in both sums.
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity(8) = Equity(8) + total_amount
                                If column_position > 5 Then
                                    Total_Equity_Other += total_amount
                                Else
                                    Total_Equity += total_amount
                                End If
                            End If

                        End If
                    End If
                Next
                ' Project 9's mutation is summed from zero, and nothing carries over from project
                ' 8's call.
                Dim total_mutation As Double = 0
                Dim idgl4_first As String = Nothing
                Dim idgl4_final As String = Nothing
                Dim idproject As Integer = project_id_array(8)
                Dim dt_grade As DataTable
                dt_grade = dtUndividedProfits
                If dt_grade.Rows.Count > 0 Then
                    ' Project 9 reads the project9_idgl4 column of the same two rows that project
                    ' 8 reads, so each row carries one account per project column.
                    idgl4_first = dt_grade.Rows(0)("project9_idgl4") & ""
                    idgl4_final = dt_grade.Rows(1)("project9_idgl4") & ""
                End If
                dt_grade = Nothing

                Dim total_amount_mutation As Double
                Dim idgl4_mutation As String
                Dim debit_credit_mutation As Boolean
                Dim total_credit_mutation As Double
                Dim total_debit_mutation As Double
                ' The second pass over dsProject9 again ignores the consolidated mapping and the
                ' rounding test, and sums only the two named accounts.
                Dim dtReport As DataTable = dsProject9.Tables(0)
                If dtReport.Rows.Count > 0 Then
                    For y = 0 To dtReport.Rows.Count - 1
                        idgl4_mutation = dtReport.Rows(y)("idgl4")
                        debit_credit_mutation = dtReport.Rows(y)("debit")
                        total_debit_mutation = dtReport.Rows(y)("total_debit")
                        total_credit_mutation = dtReport.Rows(y)("total_credit")
                        total_amount_mutation = 0
                        If idgl4_mutation = idgl4_first Or idgl4_mutation = idgl4_final Then
                            If debit_credit_mutation = True Then
                                total_amount_mutation = total_debit_mutation - total_credit_mutation
                            Else
                                total_amount_mutation = total_credit_mutation - total_debit_mutation
                            End If
                            total_mutation = total_mutation + total_amount_mutation
                        End If
                    Next
                End If
                dtReport = Nothing
                Dim total_net_surplus As Decimal
                total_net_surplus = 0
                ' ProjectNetSurplus(8) pairs with project 9, matching index 8 above.
                total_net_surplus = ProjectNetSurplus(8) + total_mutation
                ' The sum is rounded once. Example: a net surplus of 1,200,000 and a mutation of
                ' -200,000 give 1,000,000, which is stored as 1.
                total_net_surplus = Math.Round(total_net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)
                Dim myRowSurplus As DataRow
                myRowSurplus = myDataSetProcessed.BalanceSheet.NewRow
                myRowSurplus("gl1_name") = "EQUITY"
                myRowSurplus("gl3_name") = "UNDIVIDED PROFITS"
                ' Same column split as the account rows: positions 6 to 10 go to
                ' other_total_amount and projectN, and positions 1 to 5 go to total_amount and
                ' projectN.
                If column_position > 5 Then
                    myRowSurplus("other_total_amount") = total_net_surplus
                Else
                    myRowSurplus("total_amount") = total_net_surplus
                End If
                Select Case column_position
                    Case 1
                        myRowSurplus("project1") = total_net_surplus
                    Case 2
                        myRowSurplus("project2") = total_net_surplus
                    Case 3
                        myRowSurplus("project3") = total_net_surplus
                    Case 4
                        myRowSurplus("project4") = total_net_surplus
                    Case 5
                        myRowSurplus("project5") = total_net_surplus
                    Case 6
                        myRowSurplus("project6") = total_net_surplus
                    Case 7
                        myRowSurplus("project7") = total_net_surplus
                    Case 8
                        myRowSurplus("project8") = total_net_surplus
                    Case 9
                        myRowSurplus("project9") = total_net_surplus
                    Case 10
                        myRowSurplus("project10") = total_net_surplus
                End Select
                ' One undivided-profits row per call closes project 9's rows.
                myDataSetProcessed.BalanceSheet.Rows.Add(myRowSurplus)
                ' The surplus joins both the equity total and the liabilities-plus-equity total,
                ' on the _Other side when the position is above 5.
                If column_position > 5 Then
                    Total_Liabilities_Equity_Other += total_net_surplus
                    Total_Equity_Other += total_net_surplus
                Else
                    Total_Liabilities_Equity += total_net_surplus
                    Total_Equity += total_net_surplus
                End If
                ' Both index-8 slots take the surplus at every position, so they end as project
                ' 9's full liabilities-plus-equity and equity, undivided profits included.
                Liabilities_Equity(8) += total_net_surplus
                Equity(8) += total_net_surplus
            End If
            dt = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
