' Builds balance-sheet rows for the current period of project 7 and for the previous period of
' projects 6 and 7, all written into the shared myDataSetProcessed.BalanceSheet table. Each
' routine turns per-account debit and credit totals into a balance signed by the account's normal
' side, scales it by 0.000001 and rounds it to six places. It then labels the row from
' dtConsolidated_Detail and adds it to running liability and equity totals that live on the form.
' A second pass over the same data adds the balances of the two accounts named in
' dtUndividedProfits to a stored net surplus, which becomes one extra "UNDIVIDED PROFITS" equity
' row. The Total_* fields are only ever added to here, so whatever they hold before these calls
' carries into the report; the per-project array slots and Liabilities_Equity_Previous are reset
' at the start of each routine.
Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

#Region "CALCULATIO PER PROJECT"
    ''' <summary>
    ''' Adds the previous-period rows for project 6 (array slot 5) from dsProject6_Last. The amounts
    ''' go into the *_last columns, and no per-project column is filled. When the source table has
    ''' no rows, only the two resets below take effect and no undivided-profits row is added.
    ''' </summary>
    Private Sub ProcessData_Project6_Last(ByVal column_position As Integer)
        Try
            ' Liabilities_Equity_Previous is shared with ProcessData_Project7_Last, which also
            ' zeroes it, so after both run it holds only the figure of whichever ran last.
            Liabilities_Equity_Previous = 0
            Equity_Last(5) = 0

            ' Each row carries one account (idgl4), its normal side (debit) and the period's
            ' total_debit and total_credit, all read without null checks.
            With dsProject6_Last.Tables(0)
                If .Rows.Count > 0 Then
                    'process balance for each gl
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idGL4 As String = .Rows(i).Item("idgl4")
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        Dim total_debit, total_credit, totalAmount As Double
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        totalAmount = 0
                        ' The balance is positive on the account's normal side, for example a
                        ' debit account with 5,000,000 debits and 1,500,000 credits gives
                        ' 3,500,000, while a credit account with the same totals gives -3,500,000.
                        If debit = True Then
                            totalAmount = total_debit - total_credit
                        Else
                            totalAmount = total_credit - total_debit
                        End If
                        ' Shows amounts in millions: 3,500,000 becomes 3.5. A raw balance smaller
                        ' than 0.5 in size, such as 0.4, becomes 0.0000004, rounds to 0 and is
                        ' then skipped.
                        totalAmount = Math.Round(totalAmount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        ' Zero balances get no row and add nothing to any total.
                        If totalAmount <> 0 Then
                            Dim consolidated_group_title As String = ""
                            ' Only the first matching consolidated row is used. An account with no
                            ' match is left out of the sheet and out of every total, even when its
                            ' balance is non-zero.
                            Dim rowArray() As DataRow = dtConsolidated_Detail.Select("idgl4='" + idGL4 + "'")

                            If rowArray.Count > 0 Then
                                Dim dr As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                Dim gl1_name As String = rowArray(0).Item("gl1_name")
                                dr("gl1_name") = rowArray(0).Item("gl1_name")
                                dr("gl3_name") = rowArray(0).Item("consolidated_title")  'CULTURE
                                ' Positions 6 and above write into the "other" columns and totals;
                                ' positions 1 to 5 write into the main ones.
                                If column_position > 5 Then
                                    dr("other_total_amount_last") = totalAmount
                                Else
                                    dr("total_amount_last") = totalAmount
                                End If
                                ' Rows are appended and never merged, so an account that appears
                                ' twice in the source gives two rows.
                                myDataSetProcessed.BalanceSheet.Rows.Add(dr)

                                'DO NOT DELETE, used in automatically assign undivided profits
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' LIABILITIES, EQUITY and FUND CONTRIBUTIONS all count toward
                                    ' liabilities plus equity; the match is on the exact text of
                                    ' gl1_name.
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + (totalAmount)
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + totalAmount
                                    Else
                                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + totalAmount
                                    End If
                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' Only EQUITY and FUND CONTRIBUTIONS feed the equity figures,
                                    ' so a FUND CONTRIBUTIONS balance lands in both the
                                    ' liabilities-plus-equity total and the equity total.
                                    Equity_Last(5) = Equity_Last(5) + totalAmount
                                    If column_position > 5 Then
                                        Total_Equity_Last_Other = Total_Equity_Last_Other + totalAmount
                                    Else
                                        Total_Equity_Last = Total_Equity_Last + totalAmount
                                    End If

                                End If

                            End If
                        End If
                    Next

                    'PROCESS UNDIVIDED PROFITS
                    Dim netSurplus As Double = 0
                    Dim profit2_last_gl As String = Nothing
                    Dim retained_earnings_current_fund_last_gl As String = Nothing
                    Dim project_id As Integer = project_id_array(5)

                    'PROCESS UNDIVIDED PROFITS
                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Row 0 gives one account id and row 1 the other, both from the
                            ' project6_idgl4 column. Appending "" turns a DBNull cell into an
                            ' empty string, so the comparison below does not fail on nulls.
                            profit2_last_gl = .Rows(0).Item("project6_idgl4") & ""
                            retained_earnings_current_fund_last_gl = .Rows(1).Item("project6_idgl4") & ""
                        End If
                    End With
                    'END PROCESS UNDIVIDED PROFITS

                    With dsProject6_Last.Tables(0)
                        ' This pass uses raw, unscaled balances and needs no consolidated match,
                        ' so the two accounts count here even when they are missing from
                        ' dtConsolidated_Detail.
                        If .Rows.Count > 0 Then
                            For i As Integer = 0 To .Rows.Count - 1
                                Dim idGL4 As String = .Rows(i).Item("idgl4")
                                Dim debit As Boolean = .Rows(i).Item("debit")
                                Dim total_debit, total_credit, totalAmount As Double
                                total_debit = .Rows(i).Item("total_debit")
                                total_credit = .Rows(i).Item("total_credit")
                                totalAmount = 0
                                ' Each row adds at most once, even when both ids are the same
                                ' account.
                                If idGL4 = profit2_last_gl Or idGL4 = retained_earnings_current_fund_last_gl Then
                                    If debit = True Then
                                        totalAmount = total_debit - total_credit
                                    Else
                                        totalAmount = total_credit - total_debit
                                    End If
                                    netSurplus += totalAmount
                                    'only for this period
                                End If
                            Next
                        End If
                    End With

                    Dim undividedProfits As Decimal = 0
                    ' ProjectNetSurplus_Last(5) and netSurplus are summed as Double and then
                    ' stored as Decimal, and the scaling is applied once to the sum. For example,
                    ' 2,000,000 plus 500,000 gives 2,500,000, which becomes 2.5.
                    undividedProfits = ProjectNetSurplus_Last(5) + netSurplus
                    undividedProfits = Math.Round(undividedProfits * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' This row is added whenever the project table has rows, even when the
                    ' undivided profits come to 0.
                    Dim drProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    drProfit("gl1_name") = "EQUITY"
                    drProfit("gl3_name") = "UNDIVIDED PROFITS" 'CULTURE
                    If column_position > 5 Then
                        drProfit("other_total_amount_last") = undividedProfits
                    Else
                        drProfit("total_amount_last") = undividedProfits
                    End If
                    myDataSetProcessed.BalanceSheet.Rows.Add(drProfit)

                    ' Undivided profits go to both the liabilities-plus-equity and the equity
                    ' totals, matching how the EQUITY accounts were counted above.
                    If column_position > 5 Then
                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + undividedProfits
                        Total_Equity_Last_Other = Total_Equity_Last_Other + undividedProfits
                    Else
                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + undividedProfits
                        Total_Equity_Last = Total_Equity_Last + undividedProfits
                    End If

                    ' After this, Equity_Last(5) holds the EQUITY and FUND CONTRIBUTIONS balances
                    ' plus undivided profits.
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + undividedProfits
                    Equity_Last(5) = Equity_Last(5) + undividedProfits
                End If
            End With
        Catch ex As Exception
            ' RefreshReport shows the message and renders nothing.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Adds the current-period rows for project 7 (array slot 6) from dsProject7. It fills
    ''' total_amount or other_total_amount, and also the projectN column chosen by column_position.
    ''' The steps follow the same order as ProcessData_Project6_Last, but it uses the current-period
    ''' arrays, totals and ProjectNetSurplus.
    ''' </summary>
    Private Sub ProcessData_Project7(ByVal column_position As Integer)
        Try
            ' Only slot 6 is reset. The Total_* fields keep their earlier sums so that the values
            ' from every project column add up.
            Liabilities_Equity(6) = 0
            Equity(6) = 0
            With dsProject7.Tables(0)

                If .Rows.Count > 0 Then
                    'process balance for each gl
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idGL4 As String = .Rows(i).Item("idgl4")
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        Dim total_debit, total_credit, totalAmount As Double
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        totalAmount = 0
                        If debit = True Then
                            totalAmount = total_debit - total_credit
                        Else
                            totalAmount = total_credit - total_debit
                        End If
                        totalAmount = Math.Round(totalAmount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If totalAmount <> 0 Then
                            Dim consolidated_group_title As String = ""
                            ' An account with no consolidated match is dropped here too, so it is
                            ' missing from both the total column and the project column.
                            Dim rowArray() As DataRow = dtConsolidated_Detail.Select("idgl4='" + idGL4 + "'")

                            If rowArray.Count > 0 Then
                                Dim dr As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                Dim gl1_name As String = rowArray(0).Item("gl1_name")
                                dr("gl1_name") = rowArray(0).Item("gl1_name")
                                dr("gl3_name") = rowArray(0).Item("consolidated_title")  'CULTURE
                                ' These are the current-period columns, without the _last suffix
                                ' used by the previous-period routines.
                                If column_position > 5 Then
                                    dr("other_total_amount") = totalAmount
                                Else
                                    dr("total_amount") = totalAmount
                                End If
                                ' The same amount is copied into the column of the report
                                ' position, so one row shows both the combined total and this
                                ' project's figure. A column_position outside 1 to 10 sets no
                                ' project column, but the row is still added.
                                Select Case column_position
                                    Case 1 : dr("project1") = totalAmount
                                    Case 2 : dr("project2") = totalAmount
                                    Case 3 : dr("project3") = totalAmount
                                    Case 4 : dr("project4") = totalAmount
                                    Case 5 : dr("project5") = totalAmount
                                    Case 6 : dr("project6") = totalAmount
                                    Case 7 : dr("project7") = totalAmount
                                    Case 8 : dr("project8") = totalAmount
                                    Case 9 : dr("project9") = totalAmount
                                    Case 10 : dr("project10") = totalAmount
                                End Select
                                myDataSetProcessed.BalanceSheet.Rows.Add(dr)

                                'DO NOT DELETE, used in automatically assign undivided profits
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' Liabilities_Equity(6) collects this project's liabilities
                                    ' plus equity, while the Total_* fields collect the sum across
                                    ' all projects for the matching column group.
                                    Liabilities_Equity(6) = Liabilities_Equity(6) + (totalAmount)
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + totalAmount
                                    Else
                                        Total_Liabilities_Equity = Total_Liabilities_Equity + totalAmount
                                    End If
                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity(6) = Equity(6) + (totalAmount)
                                    If column_position > 5 Then
                                        Total_Equity_Other = Total_Equity_Other + totalAmount
                                    Else
                                        Total_Equity = Total_Equity + totalAmount

                                    End If
                                End If
                            End If
                        End If
                    Next

                    'PROCESS UNDIVIDED PROFITS
                    Dim netSurplus As Double = 0
                    Dim profit2_last_gl As String = Nothing
                    Dim retained_earnings_current_fund_last_gl As String = Nothing
                    Dim project_id As Integer = project_id_array(6)

                    'PROCESS UNDIVIDED PROFITS
                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Reads the project7_idgl4 column, so the two surplus accounts can
                            ' differ from project 6's.
                            profit2_last_gl = .Rows(0).Item("project7_idgl4") & ""
                            retained_earnings_current_fund_last_gl = .Rows(1).Item("project7_idgl4") & ""
                        End If
                    End With
                    'END PROCESS UNDIVIDED PROFITS

                    With dsProject7.Tables(0)
                        If .Rows.Count > 0 Then
                            For i As Integer = 0 To .Rows.Count - 1
                                Dim idGL4 As String = .Rows(i).Item("idgl4")
                                Dim debit As Boolean = .Rows(i).Item("debit")
                                Dim total_debit, total_credit, totalAmount As Double
                                total_debit = .Rows(i).Item("total_debit")
                                total_credit = .Rows(i).Item("total_credit")
                                totalAmount = 0
                                ' The current period's balances for the two accounts are added raw
                                ' and unscaled, because the whole sum is scaled once below.
                                If idGL4 = profit2_last_gl Or idGL4 = retained_earnings_current_fund_last_gl Then
                                    If debit = True Then
                                        totalAmount = total_debit - total_credit
                                    Else
                                        totalAmount = total_credit - total_debit
                                    End If
                                    netSurplus += totalAmount 'only for this period
                                End If
                            Next
                        End If
                    End With

                    Dim undividedProfits As Decimal = 0
                    ' ProjectNetSurplus(6) is the current-period stored surplus, while the _Last
                    ' routine below uses ProjectNetSurplus_Last(6).
                    undividedProfits = ProjectNetSurplus(6) + netSurplus
                    undividedProfits = Math.Round(undividedProfits * 0.000001, 6, MidpointRounding.AwayFromZero)

                    Dim drProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    drProfit("gl1_name") = "EQUITY"
                    drProfit("gl3_name") = "UNDIVIDED PROFITS" 'CULTURE
                    If column_position > 5 Then
                        drProfit("other_total_amount") = undividedProfits
                    Else
                        drProfit("total_amount") = undividedProfits
                    End If
                    ' Fills the same projectN column as the account rows, so the project column's
                    ' equity includes undivided profits.
                    Select Case column_position
                        Case 1 : drProfit("project1") = undividedProfits
                        Case 2 : drProfit("project2") = undividedProfits
                        Case 3 : drProfit("project3") = undividedProfits
                        Case 4 : drProfit("project4") = undividedProfits
                        Case 5 : drProfit("project5") = undividedProfits
                        Case 6 : drProfit("project6") = undividedProfits
                        Case 7 : drProfit("project7") = undividedProfits
                        Case 8 : drProfit("project8") = undividedProfits
                        Case 9 : drProfit("project9") = undividedProfits
                        Case 10 : drProfit("project10") = undividedProfits
                    End Select
                    myDataSetProcessed.BalanceSheet.Rows.Add(drProfit)

                    If column_position > 5 Then
                        Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + undividedProfits
                        Total_Equity_Other = Total_Equity_Other + undividedProfits
                    Else
                        Total_Liabilities_Equity = Total_Liabilities_Equity + undividedProfits
                        Total_Equity = Total_Equity + undividedProfits
                    End If

                    ' Liabilities_Equity(6) and Equity(6) end up including undivided profits, the
                    ' same as the Total_* fields.
                    Liabilities_Equity(6) = Liabilities_Equity(6) + (undividedProfits)
                    Equity(6) = Equity(6) + (undividedProfits)
                End If
            End With
        Catch ex As Exception
            ' Rethrows the original exception with its stack trace, leaving any rows already added
            ' in BalanceSheet.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Adds the previous-period rows for project 7 from dsProject7_Last, into the *_last columns
    ''' and with no per-project column. It works the same way as ProcessData_Project6_Last, but uses
    ''' slot 6, the project7_idgl4 accounts and ProjectNetSurplus_Last(6).
    ''' </summary>
    Private Sub ProcessData_Project7_Last(ByVal column_position As Integer)
        Try
            ' Zeroing this shared field discards project 6's previous-period sum. Only Equity_Last
            ' keeps a separate slot for each project.
            Liabilities_Equity_Previous = 0
            Equity_Last(6) = 0
            With dsProject7_Last.Tables(0)

                'get sum of amount in detail
                If .Rows.Count > 0 Then


                    'process balance for each gl
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idGL4 As String = .Rows(i).Item("idgl4")
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        Dim total_debit, total_credit, totalAmount As Double
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        totalAmount = 0
                        If debit = True Then
                            totalAmount = total_debit - total_credit
                        Else
                            totalAmount = total_credit - total_debit
                        End If
                        totalAmount = Math.Round(totalAmount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If totalAmount <> 0 Then
                            Dim consolidated_group_title As String = ""
                            ' As in the other routines, only the first matching row is used, and
                            ' an account with no match is left out of both the rows and the
                            ' totals.
                            Dim rowArray() As DataRow = dtConsolidated_Detail.Select("idgl4='" + idGL4 + "'")

                            If rowArray.Count > 0 Then
                                Dim dr As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                Dim gl1_name As String = rowArray(0).Item("gl1_name")
                                dr("gl1_name") = rowArray(0).Item("gl1_name")
                                dr("gl3_name") = rowArray(0).Item("consolidated_title")  'CULTURE
                                ' Positions 6 and above go to other_total_amount_last and the
                                ' *_Last_Other totals; the rest go to total_amount_last and the
                                ' *_Last totals.
                                If column_position > 5 Then
                                    dr("other_total_amount_last") = totalAmount
                                Else
                                    dr("total_amount_last") = totalAmount
                                End If
                                myDataSetProcessed.BalanceSheet.Rows.Add(dr)

                                'DO NOT DELETE, used in automatically assign undivided profits
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + (totalAmount)
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + totalAmount
                                    Else
                                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + totalAmount
                                    End If
                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(6) = Equity_Last(6) + totalAmount
                                    If column_position > 5 Then
                                        Total_Equity_Last_Other = Total_Equity_Last_Other + totalAmount
                                    Else
                                        Total_Equity_Last = Total_Equity_Last + totalAmount

                                    End If

                                End If

                            End If
                        End If
                    Next

                    'PROCESS UNDIVIDED PROFITS
                    Dim netSurplus As Double = 0
                    Dim profit2_last_gl As String = Nothing
                    Dim retained_earnings_current_fund_last_gl As String = Nothing
                    Dim project_id As Integer = project_id_array(6)

                    'PROCESS UNDIVIDED PROFITS
                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' These are the same two account ids that ProcessData_Project7 reads,
                            ' applied to the previous period's debit and credit totals.
                            profit2_last_gl = .Rows(0).Item("project7_idgl4") & ""
                            retained_earnings_current_fund_last_gl = .Rows(1).Item("project7_idgl4") & ""
                        End If
                    End With
                    'END PROCESS UNDIVIDED PROFITS

                    With dsProject7_Last.Tables(0)
                        If .Rows.Count > 0 Then
                            For i As Integer = 0 To .Rows.Count - 1
                                Dim idGL4 As String = .Rows(i).Item("idgl4")
                                Dim debit As Boolean = .Rows(i).Item("debit")
                                Dim total_debit, total_credit, totalAmount As Double
                                total_debit = .Rows(i).Item("total_debit")
                                total_credit = .Rows(i).Item("total_credit")
                                totalAmount = 0
                                If idGL4 = profit2_last_gl Or idGL4 = retained_earnings_current_fund_last_gl Then
                                    If debit = True Then
                                        totalAmount = total_debit - total_credit
                                    Else
                                        totalAmount = total_credit - total_debit
                                    End If
                                    netSurplus += totalAmount
                                    'only for this period
                                End If
                            Next
                        End If
                    End With

                    Dim undividedProfits As Decimal = 0
                    ' Example: a stored previous surplus of 1,200,000 plus 300,000 from the two
                    ' accounts gives 1,500,000, which becomes 1.5.
                    undividedProfits = ProjectNetSurplus_Last(6) + netSurplus
                    undividedProfits = Math.Round(undividedProfits * 0.000001, 6, MidpointRounding.AwayFromZero)

                    Dim drProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    drProfit("gl1_name") = "EQUITY"
                    drProfit("gl3_name") = "UNDIVIDED PROFITS" 'CULTURE
                    If column_position > 5 Then
                        drProfit("other_total_amount_last") = undividedProfits
                    Else
                        drProfit("total_amount_last") = undividedProfits
                    End If
                    ' The previous-period undivided-profits row is added even when its value is 0,
                    ' but only when dsProject7_Last has rows.
                    myDataSetProcessed.BalanceSheet.Rows.Add(drProfit)

                    If column_position > 5 Then
                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + undividedProfits
                        Total_Equity_Last_Other = Total_Equity_Last_Other + undividedProfits
                    Else
                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + undividedProfits
                        Total_Equity_Last = Total_Equity_Last + undividedProfits
                    End If

                    ' Liabilities_Equity_Previous and Equity_Last(6) now include undivided
                    ' profits, which matches the previous-period totals updated just above.
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + undividedProfits
                    Equity_Last(6) = Equity_Last(6) + undividedProfits
                End If

            End With
        Catch ex As Exception
            ' Passes the exception on unchanged, so the rows and totals added before the failure
            ' are kept.
            Throw
        End Try
    End Sub
#End Region

End Class
