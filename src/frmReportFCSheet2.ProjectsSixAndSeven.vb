Partial Public Class frmReportFCSheet2
    Inherits Form

    ''' <summary>
    ''' Fills the current-period rows for project six. column_position picks which of the project1
    ''' to project10 columns carries the amounts; a value outside 1 to 10 leaves every project
    ''' column unset, so only total_amount is written. Slot 5 of Liabilities_Equity, Equity and
    ''' ProjectNetSurplus belongs to this project.
    ''' </summary>
    Private Sub ProcessData_Project6(ByVal column_position As Integer)
        Try
            ' Only this project's slots are cleared, so calling the method again replaces its
            ' subtotals. Total_Liabilities_Equity and Total_Equity keep growing, because nothing
            ' here resets them.
            Liabilities_Equity(5) = 0
            Equity(5) = 0

            Dim dt As DataTable = dsProject6.Tables(0)
            Dim row As DataRow
            Dim new_row As DataRow

            ' With no account rows the whole body is skipped, including the undivided-profits row,
            ' and this project's subtotals stay at zero.
            If dt.Rows.Count > 0 Then

                Dim increment As Integer
                For increment = 0 To dt.Rows.Count - 1
                    Dim idgl4 As String
                    Dim is_debit As Boolean
                    Dim debit As Double
                    Dim credit As Double
                    Dim balance As Double

                    idgl4 = dt.Rows(increment)("idgl4")
                    ' The debit flag marks a debit-normal account. It decides which side is
                    ' subtracted, so the balance comes out positive in the account's normal
                    ' direction.
                    is_debit = dt.Rows(increment)("debit")
                    debit = dt.Rows(increment)("total_debit")
                    credit = dt.Rows(increment)("total_credit")

                    balance = 0
                    If is_debit Then
                        balance = debit - credit
                    Else
                        balance = credit - debit
                    End If

                    ' Amounts are shown in millions. On a debit account, debit 2,500,000 and
                    ' credit 500,000 give 2,000,000, shown as 2.0; on a credit account, credit
                    ' 1,234,567.89 gives 1.23456789, rounded to 1.234568.
                    balance = Math.Round(balance * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' The test comes after rounding, so an account whose raw balance is under
                    ' about half a unit rounds to zero and gets no row.
                    If balance = 0 Then
                        Continue For
                    End If

                    'Find in the consolidated detail table
                    Dim class_name As String = ""
                    ' Only the first matching consolidated row is used. An account with no match
                    ' is dropped entirely: it is neither shown nor counted in any total.
                    Dim rows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                    If rows.Count > 0 Then
                        'add the row to the dataset
                        new_row = myDataSetProcessed.BalanceSheet.NewRow

                        ' The top-level class name drives the totals below. Any class other than
                        ' the three named there, such as assets, still adds a row but changes no
                        ' total.
                        class_name = rows(0).Item("gl1_name")

                        new_row("gl1_name") = rows(0).Item("gl1_name")
                        ' consolidated_title becomes the line label, so several accounts that
                        ' share one title produce separate rows with the same label.
                        new_row("gl3_name") = rows(0).Item("consolidated_title")

                        new_row("total_amount") = balance
                        Select Case column_position
                            Case 1
                                new_row("project1") = balance
                            Case 2
                                new_row("project2") = balance
                            Case 3
                                new_row("project3") = balance
                            Case 4
                                new_row("project4") = balance
                            Case 5
                                new_row("project5") = balance
                            Case 6
                                new_row("project6") = balance
                            Case 7
                                new_row("project7") = balance
                            Case 8
                                new_row("project8") = balance
                            Case 9
                                new_row("project9") = balance
                            Case 10
                                new_row("project10") = balance
                        End Select

                        myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                        ' Liabilities, equity and fund contributions together make up the
                        ' liabilities-plus-equity subtotal. Equity and fund contributions also
                        ' feed the narrower equity subtotal below, so an equity balance of 2.0
                        ' adds 2.0 to both.
                        If class_name = "LIABILITIES" Or class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity(5) += balance
                            Total_Liabilities_Equity += balance
                        End If
                        If class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Equity(5) += balance
                            Total_Equity += balance
                        End If
                    End If

                Next


                'Undivided profits
                Dim undivided_profit As Double = 0
                Dim undivided_id_project As Integer
                Dim idgl4_profit As String = Nothing
                Dim idgl4_contribution As String = Nothing


                'Net surplus
                'gets the PREVIOUS YEAR EARNING AND THE CURRENT YEAR EARNING
                undivided_id_project = project_id_array(5)

                ' dtUndividedProfits holds one column per project. This method reads only
                ' project6_idgl4, to learn which two accounts make up its undivided profits.
                Dim dt2 As DataTable = dtUndividedProfits
                If dt2.Rows.Count > 0 Then
                    idgl4_profit = dt2.Rows(0).Item("project6_idgl4") & ""
                    ' dtUndividedProfits must have at least two rows. Row 0 names this project's
                    ' profit account and row 1 its contribution account. With only one row this
                    ' index throws and the report is not shown.
                    idgl4_contribution = dt2.Rows(1).Item("project6_idgl4") & ""
                End If


                Dim increment2 As Integer
                ' The same account table is scanned a second time, now only for the two
                ' undivided-profit accounts, whether or not the first pass matched or showed them.
                Dim dt3 As DataTable = dsProject6.Tables(0)

                If dt3.Rows.Count > 0 Then
                    For increment2 = 0 To dt3.Rows.Count - 1
                        Dim idgl4_2 As String
                        Dim is_debit2 As Boolean
                        Dim debit2 As Double
                        Dim credit2 As Double
                        Dim balance2 As Double

                        idgl4_2 = dt3.Rows(increment2).Item("idgl4")
                        is_debit2 = dt3.Rows(increment2).Item("debit")
                        debit2 = dt3.Rows(increment2).Item("total_debit")
                        credit2 = dt3.Rows(increment2).Item("total_credit")

                        balance2 = 0
                        ' Unlike the first pass, these balances are summed unscaled and unrounded,
                        ' and zero balances are not skipped. Scaling happens once, on the total
                        ' below.
                        If idgl4_2 = idgl4_profit Or idgl4_2 = idgl4_contribution Then
                            If is_debit2 = True Then
                                balance2 = debit2 - credit2
                            Else
                                balance2 = credit2 - debit2
                            End If
                            undivided_profit += balance2
                        End If


                    Next

                End If

                'Net Profit
                Dim total_sub As Decimal = 0

                ' This project's net surplus comes from slot 5 of ProjectNetSurplus. Example: a
                ' net surplus of 3,000,000 plus undivided profits of 1,500,000 gives 4,500,000,
                ' stored as 4.5.
                total_sub = ProjectNetSurplus(5) + undivided_profit

                ' Decimal times Double gives a Double here, and the rounded result is converted
                ' back to Decimal when assigned.
                total_sub = Math.Round(total_sub * 0.000001, 6, MidpointRounding.AwayFromZero)

                ' The undivided-profits row is built without a consolidated lookup. Its class and
                ' label are fixed, and it is added even when the total is zero.
                new_row = myDataSetProcessed.BalanceSheet.NewRow
                new_row("gl1_name") = "EQUITY"
                new_row("gl3_name") = "UNDIVIDED PROFITS"
                new_row("total_amount") = total_sub

                Select Case column_position
                    Case 1
                        new_row("project1") = total_sub
                    Case 2
                        new_row("project2") = total_sub
                    Case 3
                        new_row("project3") = total_sub
                    Case 4
                        new_row("project4") = total_sub
                    Case 5
                        new_row("project5") = total_sub
                    Case 6
                        new_row("project6") = total_sub
                    Case 7
                        new_row("project7") = total_sub
                    Case 8
                        new_row("project8") = total_sub
                    Case 9
                        new_row("project9") = total_sub
                    Case 10
                        new_row("project10") = total_sub
                End Select

                new_row("total_amount") = total_sub


                myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                ' The row counts as equity, so its amount joins both subtotals, just as an EQUITY
                ' account does above.
                Liabilities_Equity(5) += total_sub
                Total_Liabilities_Equity += total_sub

                Equity(5) += total_sub
                Total_Equity += total_sub

            End If
        Catch ex As Exception
            ' Any exception, such as a null debit or credit cell or a missing column, stops the
            ' rest of this project. The exception is passed on to RefreshReport, which shows the
            ' message and renders nothing.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Previous-period counterpart of ProcessData_Project6, with the same balance, filtering and
    ''' undivided-profit steps. The amounts go only to total_amount_last, with no project column,
    ''' and into the _Last and _Previous accumulators.
    ''' </summary>
    Private Sub ProcessData_Project6_Last()
        Try
            ' Liabilities_Equity_Previous is one shared value, not kept per project, and each
            ' previous-period method resets it. After the project-seven pass it therefore holds
            ' only project seven's figure. Equity_Last is kept per project, here in slot 5.
            Liabilities_Equity_Previous = 0
            Equity_Last(5) = 0

            ' Reads dsProject6_Last, the previous-period account totals, so the accounts that
            ' appear can differ between the two periods.
            Dim dt As DataTable = dsProject6_Last.Tables(0)
            Dim row As DataRow
            Dim new_row As DataRow

            If dt.Rows.Count > 0 Then

                Dim increment As Integer
                For increment = 0 To dt.Rows.Count - 1
                    Dim idgl4 As String
                    Dim is_debit As Boolean
                    Dim debit As Double
                    Dim credit As Double
                    Dim balance As Double

                    idgl4 = dt.Rows(increment)("idgl4")
                    is_debit = dt.Rows(increment)("debit")
                    debit = dt.Rows(increment)("total_debit")
                    credit = dt.Rows(increment)("total_credit")

                    balance = 0
                    If is_debit Then
                        balance = debit - credit
                    Else
                        balance = credit - debit
                    End If

                    balance = Math.Round(balance * 0.000001, 6, MidpointRounding.AwayFromZero)

                    If balance = 0 Then
                        Continue For
                    End If

                    'Find in the consolidated detail table
                    Dim class_name As String = ""
                    Dim rows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                    If rows.Count > 0 Then
                        'add the row to the dataset
                        new_row = myDataSetProcessed.BalanceSheet.NewRow

                        class_name = rows(0).Item("gl1_name")

                        new_row("gl1_name") = rows(0).Item("gl1_name")
                        new_row("gl3_name") = rows(0).Item("consolidated_title")
                        ' Only the previous-period amount is set; the current-period columns stay
                        ' empty on this row.
                        new_row("total_amount_last") = balance

                        myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                        If class_name = "LIABILITIES" Or class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity_Previous += balance
                            Total_Liabilities_Equity_Last += balance
                        End If
                        If class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Equity_Last(5) += balance
                            Total_Equity_Last += balance
                        End If
                    End If

                Next


                'Undivided profits
                Dim undivided_profit As Double = 0
                Dim undivided_id_project As Integer
                Dim idgl4_profit As String = Nothing
                Dim idgl4_contribution As String = Nothing


                'Net surplus
                'gets the PREVIOUS YEAR EARNING AND THE CURRENT YEAR EARNING
                undivided_id_project = project_id_array(5)

                Dim dt2 As DataTable = dtUndividedProfits
                If dt2.Rows.Count > 0 Then
                    ' Both periods use the same two account ids. dtUndividedProfits needs two rows
                    ' here as well, or the second index throws.
                    idgl4_profit = dt2.Rows(0).Item("project6_idgl4") & ""
                    idgl4_contribution = dt2.Rows(1).Item("project6_idgl4") & ""
                End If


                Dim increment2 As Integer
                Dim dt3 As DataTable = dsProject6_Last.Tables(0)

                If dt3.Rows.Count > 0 Then
                    For increment2 = 0 To dt3.Rows.Count - 1
                        Dim idgl4_2 As String
                        Dim is_debit2 As Boolean
                        Dim debit2 As Double
                        Dim credit2 As Double
                        Dim balance2 As Double

                        idgl4_2 = dt3.Rows(increment2).Item("idgl4")
                        is_debit2 = dt3.Rows(increment2).Item("debit")
                        debit2 = dt3.Rows(increment2).Item("total_debit")
                        credit2 = dt3.Rows(increment2).Item("total_credit")

                        balance2 = 0
                        If idgl4_2 = idgl4_profit Or idgl4_2 = idgl4_contribution Then
                            If is_debit2 = True Then
                                balance2 = debit2 - credit2
                            Else
                                balance2 = credit2 - debit2
                            End If
                            undivided_profit += balance2
                        End If


                    Next

                End If

                'Net Profit
                Dim total_sub As Decimal = 0

                ' Uses slot 5 of ProjectNetSurplus_Last, the previous-period surplus, which must
                ' already be filled when this runs.
                total_sub = ProjectNetSurplus_Last(5) + undivided_profit

                total_sub = Math.Round(total_sub * 0.000001, 6, MidpointRounding.AwayFromZero)


                new_row = myDataSetProcessed.BalanceSheet.NewRow
                new_row("gl1_name") = "EQUITY"
                new_row("gl3_name") = "UNDIVIDED PROFITS"
                new_row("total_amount_last") = total_sub


                myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                ' As with the account rows, the undivided-profits amount goes into both the
                ' previous-period liabilities-plus-equity accumulator and the equity accumulator.
                Liabilities_Equity_Previous += total_sub

                Total_Liabilities_Equity_Last += total_sub

                Equity_Last(5) += total_sub
                Total_Equity_Last += total_sub
            End If
        Catch ex As Exception
            ' Rethrowing with no operand keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Current-period rows for project seven. The steps match ProcessData_Project6, but this method
    ''' reads dsProject7, uses slot 6 of the per-project arrays and takes its undivided-profit
    ''' accounts from the project7_idgl4 column.
    ''' </summary>
    Private Sub ProcessData_Project7(ByVal column_position As Integer)
        Try
            ' Clears slot 6 only; the overall totals keep whatever earlier projects added.
            Liabilities_Equity(6) = 0
            Equity(6) = 0

            Dim dt As DataTable = dsProject7.Tables(0)
            Dim row As DataRow
            Dim new_row As DataRow

            If dt.Rows.Count > 0 Then

                Dim increment As Integer
                For increment = 0 To dt.Rows.Count - 1
                    Dim idgl4 As String
                    Dim is_debit As Boolean
                    Dim debit As Double
                    Dim credit As Double
                    Dim balance As Double

                    idgl4 = dt.Rows(increment)("idgl4")
                    is_debit = dt.Rows(increment)("debit")
                    debit = dt.Rows(increment)("total_debit")
                    credit = dt.Rows(increment)("total_credit")

                    balance = 0
                    If is_debit Then
                        balance = debit - credit
                    Else
                        balance = credit - debit
                    End If

                    ' Same millions scaling: a balance of 750,000.4 becomes 0.7500004, which
                    ' rounds to 0.75.
                    balance = Math.Round(balance * 0.000001, 6, MidpointRounding.AwayFromZero)

                    If balance = 0 Then
                        Continue For
                    End If

                    'Find in the consolidated detail table
                    Dim class_name As String = ""
                    ' An unmatched account is skipped without any error, so gaps in
                    ' dtConsolidated_Detail silently make the totals smaller.
                    Dim rows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                    If rows.Count > 0 Then
                        'add the row to the dataset
                        new_row = myDataSetProcessed.BalanceSheet.NewRow

                        class_name = rows(0).Item("gl1_name")

                        new_row("gl1_name") = rows(0).Item("gl1_name")
                        new_row("gl3_name") = rows(0).Item("consolidated_title")

                        new_row("total_amount") = balance

                        Select Case column_position
                            Case 1
                                new_row("project1") = balance
                            Case 2
                                new_row("project2") = balance
                            Case 3
                                new_row("project3") = balance
                            Case 4
                                new_row("project4") = balance
                            Case 5
                                new_row("project5") = balance
                            Case 6
                                new_row("project6") = balance
                            Case 7
                                new_row("project7") = balance
                            Case 8
                                new_row("project8") = balance
                            Case 9
                                new_row("project9") = balance
                            Case 10
                                new_row("project10") = balance
                        End Select

                        myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                        ' Classified the same way as project six, but the amounts go into slot 6.
                        If class_name = "LIABILITIES" Or class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity(6) += balance
                            Total_Liabilities_Equity += balance
                        End If
                        If class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Equity(6) += balance
                            Total_Equity += balance
                        End If
                    End If

                Next


                'Undivided profits
                Dim undivided_profit As Double = 0
                Dim undivided_id_project As Integer
                Dim idgl4_profit As String = Nothing
                Dim idgl4_contribution As String = Nothing


                'Net surplus
                'gets the PREVIOUS YEAR EARNING AND THE CURRENT YEAR EARNING
                undivided_id_project = project_id_array(6)

                Dim dt2 As DataTable = dtUndividedProfits
                If dt2.Rows.Count > 0 Then
                    idgl4_profit = dt2.Rows(0).Item("project7_idgl4") & ""
                    ' Row 1 of the same column gives the contribution account. As for project six,
                    ' a table with only one row makes this index throw.
                    idgl4_contribution = dt2.Rows(1).Item("project7_idgl4") & ""
                End If


                Dim increment2 As Integer
                Dim dt3 As DataTable = dsProject7.Tables(0)

                If dt3.Rows.Count > 0 Then
                    For increment2 = 0 To dt3.Rows.Count - 1
                        Dim idgl4_2 As String
                        Dim is_debit2 As Boolean
                        Dim debit2 As Double
                        Dim credit2 As Double
                        Dim balance2 As Double

                        idgl4_2 = dt3.Rows(increment2).Item("idgl4")
                        is_debit2 = dt3.Rows(increment2).Item("debit")
                        debit2 = dt3.Rows(increment2).Item("total_debit")
                        credit2 = dt3.Rows(increment2).Item("total_credit")

                        balance2 = 0
                        ' If either id appears on more than one row of the account table, every
                        ' such row is added to the sum.
                        If idgl4_2 = idgl4_profit Or idgl4_2 = idgl4_contribution Then
                            If is_debit2 = True Then
                                balance2 = debit2 - credit2
                            Else
                                balance2 = credit2 - debit2
                            End If
                            undivided_profit += balance2
                        End If


                    Next

                End If

                'Net Profit
                Dim total_sub As Decimal = 0

                ' Slot 6 of ProjectNetSurplus feeds this project's undivided profits.
                total_sub = ProjectNetSurplus(6) + undivided_profit

                total_sub = Math.Round(total_sub * 0.000001, 6, MidpointRounding.AwayFromZero)

                new_row = myDataSetProcessed.BalanceSheet.NewRow
                new_row("gl1_name") = "EQUITY"
                new_row("gl3_name") = "UNDIVIDED PROFITS"
                new_row("total_amount") = total_sub

                ' The same column_position is used as for the account rows, so every row from one
                ' call lands in the same project column.
                Select Case column_position
                    Case 1
                        new_row("project1") = total_sub
                    Case 2
                        new_row("project2") = total_sub
                    Case 3
                        new_row("project3") = total_sub
                    Case 4
                        new_row("project4") = total_sub
                    Case 5
                        new_row("project5") = total_sub
                    Case 6
                        new_row("project6") = total_sub
                    Case 7
                        new_row("project7") = total_sub
                    Case 8
                        new_row("project8") = total_sub
                    Case 9
                        new_row("project9") = total_sub
                    Case 10
                        new_row("project10") = total_sub
                End Select

                new_row("total_amount") = total_sub

                myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                ' Adds into slot 6 and into the overall totals, as the account rows did.
                Liabilities_Equity(6) += total_sub
                Total_Liabilities_Equity += total_sub

                Equity(6) += total_sub
                Total_Equity += total_sub

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Previous-period rows for project seven. It mirrors ProcessData_Project6_Last but uses
    ''' dsProject7_Last, slot 6 and the project7_idgl4 column.
    ''' </summary>
    Private Sub ProcessData_Project7_Last()

        Try
            ' Resetting this shared value discards whatever project six's previous-period pass
            ' left in it.
            Liabilities_Equity_Previous = 0
            Equity_Last(6) = 0

            Dim dt As DataTable = dsProject7_Last.Tables(0)
            Dim row As DataRow
            Dim new_row As DataRow

            If dt.Rows.Count > 0 Then

                Dim increment As Integer
                For increment = 0 To dt.Rows.Count - 1
                    Dim idgl4 As String
                    Dim is_debit As Boolean
                    Dim debit As Double
                    Dim credit As Double
                    Dim balance As Double

                    idgl4 = dt.Rows(increment)("idgl4")
                    is_debit = dt.Rows(increment)("debit")
                    debit = dt.Rows(increment)("total_debit")
                    credit = dt.Rows(increment)("total_credit")

                    balance = 0
                    If is_debit Then
                        balance = debit - credit
                    Else
                        balance = credit - debit
                    End If

                    balance = Math.Round(balance * 0.000001, 6, MidpointRounding.AwayFromZero)

                    If balance = 0 Then
                        Continue For
                    End If

                    'Find in the consolidated detail table
                    Dim class_name As String = ""
                    Dim rows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                    If rows.Count > 0 Then
                        'add the row to the dataset
                        new_row = myDataSetProcessed.BalanceSheet.NewRow

                        class_name = rows(0).Item("gl1_name")

                        new_row("gl1_name") = rows(0).Item("gl1_name")
                        new_row("gl3_name") = rows(0).Item("consolidated_title")
                        ' No project column is set here either; only total_amount_last is written.
                        new_row("total_amount_last") = balance

                        myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                        If class_name = "LIABILITIES" Or class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity_Previous += balance
                            Total_Liabilities_Equity_Last += balance
                        End If
                        If class_name = "EQUITY" Or class_name = "FUND CONTRIBUTIONS" Then
                            Equity_Last(6) += balance
                            Total_Equity_Last += balance
                        End If
                    End If

                Next


                'Undivided profits
                Dim undivided_profit As Double = 0
                Dim undivided_id_project As Integer
                Dim idgl4_profit As String = Nothing
                Dim idgl4_contribution As String = Nothing


                'Net surplus
                'gets the PREVIOUS YEAR EARNING AND THE CURRENT YEAR EARNING
                undivided_id_project = project_id_array(6)

                Dim dt2 As DataTable = dtUndividedProfits
                If dt2.Rows.Count > 0 Then
                    idgl4_profit = dt2.Rows(0).Item("project7_idgl4") & ""
                    ' The same two-row requirement on dtUndividedProfits applies here as in the
                    ' other methods.
                    idgl4_contribution = dt2.Rows(1).Item("project7_idgl4") & ""
                End If


                Dim increment2 As Integer
                Dim dt3 As DataTable = dsProject7_Last.Tables(0)

                If dt3.Rows.Count > 0 Then
                    For increment2 = 0 To dt3.Rows.Count - 1
                        Dim idgl4_2 As String
                        Dim is_debit2 As Boolean
                        Dim debit2 As Double
                        Dim credit2 As Double
                        Dim balance2 As Double

                        idgl4_2 = dt3.Rows(increment2)("idgl4")
                        is_debit2 = dt3.Rows(increment2)("debit")
                        debit2 = dt3.Rows(increment2)("total_debit")
                        credit2 = dt3.Rows(increment2)("total_credit")

                        balance2 = 0
                        If idgl4_2 = idgl4_profit Or idgl4_2 = idgl4_contribution Then
                            If is_debit2 = True Then
                                balance2 = debit2 - credit2
                            Else
                                balance2 = credit2 - debit2
                            End If
                            undivided_profit += balance2
                        End If


                    Next

                End If

                'Net Profit
                Dim total_sub As Decimal = 0

                ' Previous-period surplus for project seven, taken from slot 6 of
                ' ProjectNetSurplus_Last.
                total_sub = ProjectNetSurplus_Last(6) + undivided_profit

                total_sub = Math.Round(total_sub * 0.000001, 6, MidpointRounding.AwayFromZero)


                new_row = myDataSetProcessed.BalanceSheet.NewRow
                new_row("gl1_name") = "EQUITY"
                new_row("gl3_name") = "UNDIVIDED PROFITS"
                new_row("total_amount_last") = total_sub


                myDataSetProcessed.BalanceSheet.Rows.Add(new_row)

                ' After this, Liabilities_Equity_Previous holds project seven's previous-period
                ' liabilities and equity, including undivided profits.
                ' Total_Liabilities_Equity_Last keeps growing across projects.
                Liabilities_Equity_Previous += total_sub

                Total_Liabilities_Equity_Last += total_sub

                Equity_Last(6) += total_sub
                Total_Equity_Last += total_sub


            End If

        Catch ex As Exception
            ' Any failure here is passed to the caller unchanged.
            Throw
        End Try

    End Sub

End Class
