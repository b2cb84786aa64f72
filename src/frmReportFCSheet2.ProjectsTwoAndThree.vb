' Builds the balance-sheet rows for the second and third projects, for the current and the prior
' period, from the account totals in dsProject2, dsProject3 and their _Last counterparts, and
' appends them to myDataSetProcessed.BalanceSheet. Each method makes two passes over its table.
' The first turns every account's net balance into millions, looks up its headings in
' dtConsolidated_Detail and adds a row. The second sums the raw balances of the two accounts
' listed in dtUndividedProfits and combines them with the stored net surplus into one UNDIVIDED
' PROFITS equity row. The per-project slots use index 1 for project 2 and index 2 for project 3,
' while the shared totals are only ever added to here, so they keep summing across calls.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Math
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportFCSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the current-period rows for project 2, writing each amount to total_amount and to the
    ''' projectN column chosen by column_position; slot 1 of Liabilities_Equity, Equity and
    ''' ProjectNetSurplus belongs to this project.
    ''' </summary>
    Private Sub ProcessData_Project2(ByVal column_position As Integer)

        Try

            ' Only this project's slots are cleared; Total_Liabilities_Equity and Total_Equity
            ' keep whatever earlier calls added, so running this twice without clearing them
            ' elsewhere counts project 2 twice in those totals.
            Liabilities_Equity(1) = 0 'start
            Equity(1) = 0 'start

            With dsProject2.Tables(0)
                ' With no rows nothing is added, not even the undivided-profits row, and both
                ' slots stay at zero.
                If (.Rows.Count > 0) Then
                    Dim amount As Double
                    For j As Integer = 0 To .Rows.Count - 1
                        ' A null in idgl4, debit, total_debit or total_credit fails the conversion
                        ' and jumps to the Catch, which passes the error on to RefreshReport.
                        Dim idgl4 As String = .Rows(j)("idgl4")
                        Dim debit As Boolean = .Rows(j)("debit")
                        Dim total_debit As Double = .Rows(j)("total_debit")
                        Dim total_credit As Double = .Rows(j)("total_credit")

                        amount = 0
                        ' The debit flag gives the account's normal side, so the balance is
                        ' positive when it sits on that side: with total_debit 2,500,000 and
                        ' total_credit 1,250,000, a debit account gives 1,250,000 and a credit
                        ' account gives -1,250,000.
                        If (debit) Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If

                        ' Scales to millions kept to six decimals, so 1,250,000 becomes 1.25; a
                        ' raw balance under half a unit, such as 0.4, rounds to zero and is
                        ' skipped below.
                        amount = Math.Round(amount / 1000000, 6, MidpointRounding.AwayFromZero)

                        ' Zero balances add no row; the test runs on the rounded value, so it is
                        ' made in millions.
                        If (amount <> 0) Then
                            Dim area As String = ""
                            ' Only the first matching detail row is used; an account with no match
                            ' adds no row and stays out of both subtotals, though it still counts
                            ' in the net-surplus pass below if it is one of the two listed
                            ' accounts.
                            Dim rowGL4 As DataRow() = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If (rowGL4.Count > 0) Then
                                Dim gl1_name As String
                                Dim rowNew As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                ' gl1_name is the top-level heading that decides which subtotals
                                ' the amount joins, and gl3_name takes the consolidated_title of
                                ' the same detail row.
                                gl1_name = rowGL4(0)("gl1_name")

                                rowNew("gl1_name") = rowGL4(0)("gl1_name")
                                rowNew("gl3_name") = rowGL4(0)("consolidated_title")
                                rowNew("total_amount") = amount

                                ' Places the value in one of ten project columns; a value outside
                                ' 1 to 10 leaves all of them empty while total_amount is still
                                ' set.
                                Select Case column_position
                                    Case 1
                                        rowNew("project1") = amount
                                    Case 2
                                        rowNew("project2") = amount
                                    Case 3
                                        rowNew("project3") = amount
                                    Case 4
                                        rowNew("project4") = amount
                                    Case 5
                                        rowNew("project5") = amount
                                    Case 6
                                        rowNew("project6") = amount
                                    Case 7
                                        rowNew("project7") = amount
                                    Case 8
                                        rowNew("project8") = amount
                                    Case 9
                                        rowNew("project9") = amount
                                    Case 10
                                        rowNew("project10") = amount
                                End Select


                                ' Each call appends its own rows; rows for the same heading from
                                ' different projects are not merged here.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowNew)

                                ' Liabilities_Equity sums LIABILITIES, EQUITY and FUND
                                ' CONTRIBUTIONS, while Equity below sums only EQUITY and FUND
                                ' CONTRIBUTIONS, so every equity amount lands in both.
                                If (gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Liabilities_Equity(1) = Liabilities_Equity(1) + amount
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                End If

                                If (gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Equity(1) = Equity(1) + amount
                                    Total_Equity = Total_Equity + amount
                                End If

                            End If
                        End If

                    Next

                    'NET SURPLUS
                    Dim net_surplus As Double = 0
                    ' These hold the two account ids whose raw balances form the net-surplus
                    ' adjustment; if dtUndividedProfits is empty they stay Nothing, and VB string
                    ' comparison treats Nothing as equal to an empty string.
                    Dim idgl4_75 As String = Nothing
                    Dim idgl4_76 As String = Nothing
                    Dim project As Integer = project_id_array(1)
                    With dtUndividedProfits
                        If (.Rows.Count > 0) Then
                            ' Reads the project2_idgl4 column of the first two rows; the & ""
                            ' turns a null cell into an empty string instead of throwing, but a
                            ' table with exactly one row fails on Rows(1) and the error is
                            ' rethrown.
                            idgl4_75 = .Rows(0)("project2_idgl4") & ""
                            idgl4_76 = .Rows(1)("project2_idgl4") & ""
                        End If
                    End With

                    ' Second pass over the same rows; unlike the first it keeps raw, unscaled
                    ' balances and does not depend on a match in dtConsolidated_Detail.
                    With dsProject2.Tables(0)
                        If (.Rows.Count > 0) Then
                            For j As Integer = 0 To .Rows.Count - 1
                                Dim idgl4 As String = .Rows(j)("idgl4")
                                Dim debit As Boolean = .Rows(j)("debit")
                                Dim total_debit As Double = .Rows(j)("total_debit")
                                Dim total_credit As Double = .Rows(j)("total_credit")
                                amount = 0

                                ' The two tests sit in one condition, so an account matching both
                                ' stored ids is still counted once.
                                If (idgl4 = idgl4_75 Or idgl4 = idgl4_76) Then
                                    If (debit) Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If
                                    ' Sums in raw units, because the scaling to millions happens
                                    ' once, after ProjectNetSurplus(1) is added.
                                    net_surplus = net_surplus + amount
                                End If
                            Next
                        End If

                    End With

                    Dim undividedProfits As Decimal = 0
                    ' ProjectNetSurplus(1) is added before scaling, so it must be in the same raw
                    ' units: 3,000,000 stored plus 500,000 from the two accounts gives 3,500,000,
                    ' rounded to 3.5; the sum is converted to Decimal on assignment.
                    undividedProfits = ProjectNetSurplus(1) + net_surplus
                    undividedProfits = Math.Round(undividedProfits / 1000000, 6, MidpointRounding.AwayFromZero)

                    ' Unlike the account rows, this row is added even when its value is zero.
                    Dim rowNewProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    rowNewProfit("gl1_name") = "EQUITY"
                    rowNewProfit("gl3_name") = "UNDIVIDED PROFITS"
                    rowNewProfit("total_amount") = undividedProfits

                    ' Same column choice as the account rows, so the undivided profits land in
                    ' this project's column.
                    Select Case column_position
                        Case 1
                            rowNewProfit("project1") = undividedProfits
                        Case 2
                            rowNewProfit("project2") = undividedProfits
                        Case 3
                            rowNewProfit("project3") = undividedProfits
                        Case 4
                            rowNewProfit("project4") = undividedProfits
                        Case 5
                            rowNewProfit("project5") = undividedProfits
                        Case 6
                            rowNewProfit("project6") = undividedProfits
                        Case 7
                            rowNewProfit("project7") = undividedProfits
                        Case 8
                            rowNewProfit("project8") = undividedProfits
                        Case 9
                            rowNewProfit("project9") = undividedProfits
                        Case 10
                            rowNewProfit("project10") = undividedProfits
                    End Select

                    rowNewProfit("total_amount") = undividedProfits
                    myDataSetProcessed.BalanceSheet.Rows.Add(rowNewProfit)
                    ' The undivided profits count as equity, so they join both the
                    ' liabilities-plus-equity and the equity subtotals.
                    Liabilities_Equity(1) = Liabilities_Equity(1) + undividedProfits
                    Total_Liabilities_Equity = Total_Liabilities_Equity + undividedProfits

                    Equity(1) = Equity(1) + undividedProfits
                    Total_Equity = Total_Equity + undividedProfits

                End If

            End With

        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Prior-period counterpart of ProcessData_Project2: the same two passes over dsProject2_Last,
    ''' but amounts go only to total_amount_last, subtotals go to Liabilities_Equity_Previous,
    ''' Equity_Last(1) and the _Last totals, and the stored surplus is ProjectNetSurplus_Last(1).
    ''' </summary>
    Private Sub ProcessData_Project2_Last()

        Try

            ' Liabilities_Equity_Previous is one value rather than a per-project slot, and each
            ' prior-period method sets it back to zero, so it holds the figure of whichever
            ' prior-period method ran last; Total_Liabilities_Equity_Last keeps the sum across
            ' projects.
            Liabilities_Equity_Previous = 0

            Equity_Last(1) = 0 'start


            With dsProject2_Last.Tables(0)
                ' An empty prior-period table adds no rows and leaves Equity_Last(1) and
                ' Liabilities_Equity_Previous at zero.
                If (.Rows.Count > 0) Then
                    Dim amount As Double
                    For j As Integer = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(j)("idgl4")
                        Dim debit As Boolean = .Rows(j)("debit")
                        Dim total_debit As Double = .Rows(j)("total_debit")
                        Dim total_credit As Double = .Rows(j)("total_credit")

                        amount = 0
                        If (debit) Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If

                        ' Same scaling as the current period, so both columns are in millions.
                        amount = Math.Round(amount / 1000000, 6, MidpointRounding.AwayFromZero)

                        If (amount <> 0) Then
                            Dim area As String = ""
                            ' Uses the same dtConsolidated_Detail as the current period, so both
                            ' periods share captions and a prior-period account missing there is
                            ' dropped the same way.
                            Dim rowGL4 As DataRow() = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If (rowGL4.Count > 0) Then
                                Dim gl1_name As String
                                Dim rowNew As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                gl1_name = rowGL4(0)("gl1_name")

                                rowNew("gl1_name") = rowGL4(0)("gl1_name")
                                rowNew("gl3_name") = rowGL4(0)("consolidated_title")
                                ' Only total_amount_last is set, so this row leaves total_amount
                                ' and the project columns unset.
                                rowNew("total_amount_last") = amount

                                myDataSetProcessed.BalanceSheet.Rows.Add(rowNew)

                                If (gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + amount
                                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + amount
                                End If

                                If (gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Equity_Last(1) = Equity_Last(1) + amount
                                    Total_Equity_Last = Total_Equity_Last + amount
                                End If

                            End If
                        End If

                    Next

                    'NET SURPLUS
                    Dim net_surplus As Double = 0
                    Dim idgl4_75 As String = Nothing
                    Dim idgl4_76 As String = Nothing
                    Dim project As Integer = project_id_array(1)
                    With dtUndividedProfits
                        If (.Rows.Count > 0) Then
                            ' The same two accounts as the current-period pass for project 2 make
                            ' up the prior-period adjustment.
                            idgl4_75 = .Rows(0)("project2_idgl4") & ""
                            idgl4_76 = .Rows(1)("project2_idgl4") & ""
                        End If
                    End With

                    With dsProject2_Last.Tables(0)
                        If (.Rows.Count > 0) Then
                            For j As Integer = 0 To .Rows.Count - 1
                                Dim idgl4 As String = .Rows(j)("idgl4")
                                Dim debit As Boolean = .Rows(j)("debit")
                                Dim total_debit As Double = .Rows(j)("total_debit")
                                Dim total_credit As Double = .Rows(j)("total_credit")
                                amount = 0

                                ' Matching here runs on the prior-period table, with raw balances.
                                If (idgl4 = idgl4_75 Or idgl4 = idgl4_76) Then
                                    If (debit) Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If
                                    net_surplus = net_surplus + amount
                                End If
                            Next
                        End If

                    End With

                    Dim undividedProfits As Decimal = 0
                    ' Combines the prior-period stored surplus with the two accounts' raw balances
                    ' before one scaling to millions, as in the current period.
                    undividedProfits = ProjectNetSurplus_Last(1) + net_surplus
                    undividedProfits = Math.Round(undividedProfits / 1000000, 6, MidpointRounding.AwayFromZero)

                    Dim rowNewProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    rowNewProfit("gl1_name") = "EQUITY"
                    rowNewProfit("gl3_name") = "UNDIVIDED PROFITS"
                    ' The prior-period undivided-profits row fills only total_amount_last.
                    rowNewProfit("total_amount_last") = undividedProfits

                    myDataSetProcessed.BalanceSheet.Rows.Add(rowNewProfit)
                    ' Added to the prior-period subtotals just as the current-period method adds
                    ' its row to Liabilities_Equity(1) and Equity(1).
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + undividedProfits
                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + undividedProfits

                    Equity_Last(1) = Equity_Last(1) + undividedProfits
                    Total_Equity_Last = Total_Equity_Last + undividedProfits

                End If

            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Current-period rows for project 3, built the same way as ProcessData_Project2 but from
    ''' dsProject3, slot 2 of the per-project arrays and the project3_idgl4 column for the surplus
    ''' accounts.
    ''' </summary>
    Private Sub ProcessData_Project3(ByVal column_position As Integer)

        Try

            ' Clears only slot 2, so project 2's slot 1 figures survive, and the shared totals go
            ' on accumulating on top of what project 2 added.
            Liabilities_Equity(2) = 0 'start
            Equity(2) = 0 'start

            With dsProject3.Tables(0)
                If (.Rows.Count > 0) Then
                    Dim amount As Double
                    For j As Integer = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(j)("idgl4")
                        Dim debit As Boolean = .Rows(j)("debit")
                        Dim total_debit As Double = .Rows(j)("total_debit")
                        Dim total_credit As Double = .Rows(j)("total_credit")

                        amount = 0
                        If (debit) Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If

                        ' Rounded to millions as for project 2: a credit account with total_credit
                        ' 750,000 and total_debit 0 gives 0.75.
                        amount = Math.Round(amount / 1000000, 6, MidpointRounding.AwayFromZero)

                        If (amount <> 0) Then
                            Dim area As String = ""
                            ' Accounts with no detail row add nothing to either subtotal.
                            Dim rowGL4 As DataRow() = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If (rowGL4.Count > 0) Then
                                Dim gl1_name As String
                                Dim rowNew As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                gl1_name = rowGL4(0)("gl1_name")

                                rowNew("gl1_name") = rowGL4(0)("gl1_name")
                                rowNew("gl3_name") = rowGL4(0)("consolidated_title")
                                rowNew("total_amount") = amount

                                ' column_position names the report column and is separate from the
                                ' slot index 2 used for the arrays.
                                Select Case column_position
                                    Case 1
                                        rowNew("project1") = amount
                                    Case 2
                                        rowNew("project2") = amount
                                    Case 3
                                        rowNew("project3") = amount
                                    Case 4
                                        rowNew("project4") = amount
                                    Case 5
                                        rowNew("project5") = amount
                                    Case 6
                                        rowNew("project6") = amount
                                    Case 7
                                        rowNew("project7") = amount
                                    Case 8
                                        rowNew("project8") = amount
                                    Case 9
                                        rowNew("project9") = amount
                                    Case 10
                                        rowNew("project10") = amount
                                End Select

                                myDataSetProcessed.BalanceSheet.Rows.Add(rowNew)

                                ' Same classification as for project 2, accumulating into slot 2.
                                If (gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Liabilities_Equity(2) = Liabilities_Equity(2) + amount
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                End If

                                If (gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Equity(2) = Equity(2) + amount
                                    Total_Equity = Total_Equity + amount
                                End If

                            End If
                        End If

                    Next

                    'NET SURPLUS
                    Dim net_surplus As Double = 0
                    Dim idgl4_75 As String = Nothing
                    Dim idgl4_76 As String = Nothing
                    Dim project As Integer = project_id_array(2)
                    With dtUndividedProfits
                        If (.Rows.Count > 0) Then
                            ' Uses the project3_idgl4 column, so each project names its own two
                            ' surplus accounts; a single-row table again fails on Rows(1).
                            idgl4_75 = .Rows(0)("project3_idgl4") & ""
                            idgl4_76 = .Rows(1)("project3_idgl4") & ""
                        End If
                    End With

                    With dsProject3.Tables(0)
                        If (.Rows.Count > 0) Then
                            For j As Integer = 0 To .Rows.Count - 1
                                Dim idgl4 As String = .Rows(j)("idgl4")
                                Dim debit As Boolean = .Rows(j)("debit")
                                Dim total_debit As Double = .Rows(j)("total_debit")
                                Dim total_credit As Double = .Rows(j)("total_credit")
                                amount = 0

                                ' Compares ids from dsProject3 with project 3's two accounts.
                                If (idgl4 = idgl4_75 Or idgl4 = idgl4_76) Then
                                    If (debit) Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If
                                    net_surplus = net_surplus + amount
                                End If
                            Next
                        End If

                    End With

                    Dim undividedProfits As Decimal = 0
                    ' ProjectNetSurplus(2) is project 3's stored surplus in raw units; rounding to
                    ' millions comes after the sum.
                    undividedProfits = ProjectNetSurplus(2) + net_surplus
                    undividedProfits = Math.Round(undividedProfits / 1000000, 6, MidpointRounding.AwayFromZero)

                    ' Added whenever dsProject3 has rows, even at zero.
                    Dim rowNewProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    rowNewProfit("gl1_name") = "EQUITY"
                    rowNewProfit("gl3_name") = "UNDIVIDED PROFITS"
                    rowNewProfit("total_amount") = undividedProfits

                    Select Case column_position
                        Case 1
                            rowNewProfit("project1") = undividedProfits
                        Case 2
                            rowNewProfit("project2") = undividedProfits
                        Case 3
                            rowNewProfit("project3") = undividedProfits
                        Case 4
                            rowNewProfit("project4") = undividedProfits
                        Case 5
                            rowNewProfit("project5") = undividedProfits
                        Case 6
                            rowNewProfit("project6") = undividedProfits
                        Case 7
                            rowNewProfit("project7") = undividedProfits
                        Case 8
                            rowNewProfit("project8") = undividedProfits
                        Case 9
                            rowNewProfit("project9") = undividedProfits
                        Case 10
                            rowNewProfit("project10") = undividedProfits
                    End Select

                    rowNewProfit("total_amount") = undividedProfits
                    myDataSetProcessed.BalanceSheet.Rows.Add(rowNewProfit)
                    ' Joins both slot-2 subtotals and the shared totals, since the row is equity.
                    Liabilities_Equity(2) = Liabilities_Equity(2) + undividedProfits
                    Total_Liabilities_Equity = Total_Liabilities_Equity + undividedProfits

                    Equity(2) = Equity(2) + undividedProfits
                    Total_Equity = Total_Equity + undividedProfits

                End If

            End With

        Catch ex As Exception
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Prior-period counterpart for project 3, over dsProject3_Last with ProjectNetSurplus_Last(2)
    ''' and Equity_Last(2).
    ''' </summary>
    Private Sub ProcessData_Project3_Last()

        Try

            ' Resetting this shared value drops whatever ProcessData_Project2_Last accumulated in
            ' it if that ran earlier.
            Liabilities_Equity_Previous = 0

            Equity_Last(2) = 0 'start


            With dsProject3_Last.Tables(0)
                If (.Rows.Count > 0) Then
                    Dim amount As Double
                    For j As Integer = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(j)("idgl4")
                        Dim debit As Boolean = .Rows(j)("debit")
                        Dim total_debit As Double = .Rows(j)("total_debit")
                        Dim total_credit As Double = .Rows(j)("total_credit")

                        amount = 0
                        If (debit) Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If

                        amount = Math.Round(amount / 1000000, 6, MidpointRounding.AwayFromZero)

                        If (amount <> 0) Then
                            Dim area As String = ""
                            Dim rowGL4 As DataRow() = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If (rowGL4.Count > 0) Then
                                Dim gl1_name As String
                                Dim rowNew As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                gl1_name = rowGL4(0)("gl1_name")

                                rowNew("gl1_name") = rowGL4(0)("gl1_name")
                                rowNew("gl3_name") = rowGL4(0)("consolidated_title")
                                ' As for project 2's prior period, only total_amount_last carries
                                ' the value.
                                rowNew("total_amount_last") = amount

                                myDataSetProcessed.BalanceSheet.Rows.Add(rowNew)

                                If (gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + amount
                                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + amount
                                End If

                                If (gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS") Then
                                    Equity_Last(2) = Equity_Last(2) + amount
                                    Total_Equity_Last = Total_Equity_Last + amount
                                End If

                            End If
                        End If

                    Next

                    'NET SURPLUS
                    Dim net_surplus As Double = 0
                    Dim idgl4_75 As String = Nothing
                    Dim idgl4_76 As String = Nothing
                    Dim project As Integer = project_id_array(2)
                    With dtUndividedProfits
                        If (.Rows.Count > 0) Then
                            ' Same project3_idgl4 accounts as the current-period pass for project
                            ' 3.
                            idgl4_75 = .Rows(0)("project3_idgl4") & ""
                            idgl4_76 = .Rows(1)("project3_idgl4") & ""
                        End If
                    End With

                    With dsProject3_Last.Tables(0)
                        If (.Rows.Count > 0) Then
                            For j As Integer = 0 To .Rows.Count - 1
                                Dim idgl4 As String = .Rows(j)("idgl4")
                                Dim debit As Boolean = .Rows(j)("debit")
                                Dim total_debit As Double = .Rows(j)("total_debit")
                                Dim total_credit As Double = .Rows(j)("total_credit")
                                amount = 0

                                If (idgl4 = idgl4_75 Or idgl4 = idgl4_76) Then
                                    If (debit) Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If
                                    net_surplus = net_surplus + amount
                                End If
                            Next
                        End If

                    End With

                    Dim undividedProfits As Decimal = 0
                    ' Prior-period surplus for slot 2 plus the raw balances of the two accounts,
                    ' scaled once: 1,200,000 and -200,000 give 1.0.
                    undividedProfits = ProjectNetSurplus_Last(2) + net_surplus
                    undividedProfits = Math.Round(undividedProfits / 1000000, 6, MidpointRounding.AwayFromZero)

                    Dim rowNewProfit As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    rowNewProfit("gl1_name") = "EQUITY"
                    rowNewProfit("gl3_name") = "UNDIVIDED PROFITS"
                    rowNewProfit("total_amount_last") = undividedProfits

                    myDataSetProcessed.BalanceSheet.Rows.Add(rowNewProfit)
                    ' Added to the shared prior-period value and to slot-2 equity, matching how
                    ' the account rows above are handled.
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + undividedProfits
                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + undividedProfits

                    Equity_Last(2) = Equity_Last(2) + undividedProfits
                    Total_Equity_Last = Total_Equity_Last + undividedProfits

                End If

            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub


End Class
