' Builds balance-sheet rows for the third and fourth projects from per-account debit and credit
' totals: current period for the fourth project, previous period for both. Each method makes two
' passes over its project's result table. The first pass turns every non-zero account into a
' BalanceSheet row, labelled through dtConsolidated_Detail, and adds it to per-project and
' report-wide liabilities and equity sums. The second pass adds up the raw balances of the two
' undivided-profit accounts named in dtUndividedProfits; together with the project's stored net
' surplus they become one extra EQUITY row titled UNDIVIDED PROFITS. column_position decides which
' amount columns and totals receive the figures, and the report-wide totals are only ever added to
' here, so they keep whatever earlier calls left in them.
Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills the previous-period side of the balance sheet for the third project, using slot 2 of
    ''' Equity_Last and ProjectNetSurplus_Last. column_position 1 to 5 writes total_amount_last and
    ''' the plain _Last totals; any value above 5 writes other_total_amount_last and the _Last_Other
    ''' totals.
    ''' </summary>
    Private Sub ProcessData_Project3_Last(ByVal column_position As Integer)
        Try
            ' Per-project sums restart at zero on each call. Liabilities_Equity_Previous is one
            ' shared value, so after this call it holds only this project's previous-period figure
            ' until another _Last method resets it.
            Liabilities_Equity_Previous = 0
            Equity_Last(2) = 0

            With dsProject3_Last.Tables(0)
                ' An empty table adds no rows at all, not even the UNDIVIDED PROFITS row, and
                ' leaves every total as it was apart from the two resets above.
                If .Rows.Count > 0 Then
                    Dim idgl4 As String
                    Dim debit As Boolean
                    Dim total_debit As Double
                    Dim total_credit As Double
                    Dim total_amount As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i)("idgl4")
                        debit = .Rows(i)("debit")
                        total_debit = .Rows(i)("total_debit")
                        total_credit = .Rows(i)("total_credit")

                        total_amount = 0
                        ' The balance is taken on the account's normal side. A debit account with
                        ' total_debit 2,500,000 and total_credit 1,000,000 gives 1,500,000; a
                        ' credit account with total_credit 3,000,000 and total_debit 500,000 gives
                        ' 2,500,000. A negative result means the balance sits on the opposite
                        ' side.
                        If debit Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If
                        ' Scales to millions and keeps six decimals, so 1,500,000 becomes 1.5 and
                        ' 1,234,567.8 becomes 1.234568; exact halves round away from zero.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        ' An account whose scaled balance is exactly zero gets no row and adds
                        ' nothing to any total.
                        If total_amount <> 0 Then
                            Dim gl3_name As String
                            Dim gl1_name As String
                            gl3_name = ""
                            Dim dr_array As DataRow()
                            ' The account code goes into the filter text between single quotes.
                            ' Only the first matching row supplies the group name and title, and
                            ' an account with no match is left out of both the rows and the
                            ' totals.
                            dr_array = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr_array.Count > 0 Then
                                Dim drNew As DataRow
                                drNew = myDataSetProcessed.BalanceSheet.NewRow()
                                gl1_name = dr_array(0)("gl1_name")
                                drNew("gl1_name") = dr_array(0)("gl1_name")
                                drNew("gl3_name") = dr_array(0)("consolidated_title")

                                ' Position 6 or above goes to the other_ column, so 7 writes
                                ' other_total_amount_last, while 1 to 5 write total_amount_last.
                                If column_position > 5 Then
                                    drNew("other_total_amount_last") = total_amount
                                Else
                                    drNew("total_amount_last") = total_amount
                                End If

                                myDataSetProcessed.BalanceSheet.Rows.Add(drNew)

                                'Liabilities and equity
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' LIABILITIES, EQUITY and FUND CONTRIBUTIONS all count toward
                                    ' liabilities plus equity. The report-wide totals are never
                                    ' cleared in this method, so they carry whatever earlier
                                    ' project calls added.
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + total_amount

                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + total_amount
                                    Else
                                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + total_amount

                                    End If
                                End If

                                ' EQUITY and FUND CONTRIBUTIONS are counted a second time here, so
                                ' Equity_Last(2) is a subset of this project's
                                ' liabilities-plus-equity sum; LIABILITIES accounts stay out of
                                ' it.
                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(2) = Equity_Last(2) + total_amount

                                    If column_position > 5 Then
                                        Total_Equity_Last_Other = Total_Equity_Last_Other + total_amount
                                    Else
                                        Total_Equity_Last = Total_Equity_Last + total_amount
                                    End If
                                End If

                            End If

                        End If
                    Next

                    ' Second pass: collects the unscaled balances of the two undivided-profit
                    ' accounts, which are then combined with the stored net surplus.
                    Dim ubahan_undivided_profits As Double
                    ubahan_undivided_profits = 0

                    Dim gl_code_undivided_profits_current As String
                    Dim gl_code_underivided_profits_current_LastYear As String

                    gl_code_undivided_profits_current = Nothing
                    gl_code_underivided_profits_current_LastYear = Nothing

                    Dim project_id_untuk_komitmen_ekuiti As Integer
                    project_id_untuk_komitmen_ekuiti = project_id_array(2)

                    With dtUndividedProfits
                        ' Rows 0 and 1 of dtUndividedProfits hold this project's two account codes
                        ' in the project3_idgl4 column, and the second read expects a row at index
                        ' 1. If the table is empty, both codes stay Nothing, and VB's string =
                        ' treats Nothing like an empty string, so only an account with an empty
                        ' idgl4 would match.
                        If .Rows.Count > 0 Then
                            gl_code_undivided_profits_current = .Rows(0)("project3_idgl4") & ""
                            gl_code_underivided_profits_current_LastYear = .Rows(1)("project3_idgl4") & ""
                        End If
                    End With


                    With dsProject3_Last.Tables(0)
                        If .Rows.Count > 0 Then
                            Dim idgl4_2 As String
                            Dim debit_2 As Boolean
                            Dim total_debit_2 As Double
                            Dim total_credit_2 As Double
                            Dim total_amount_2 As Double

                            For i As Integer = 0 To .Rows.Count - 1
                                idgl4_2 = .Rows(i)("idgl4")
                                debit_2 = .Rows(i)("debit")
                                total_debit_2 = .Rows(i)("total_debit")
                                total_credit_2 = .Rows(i)("total_credit")

                                total_amount_2 = 0


                                ' Uses the same normal-side rule as the first pass but without
                                ' scaling or rounding. The sum therefore stays in raw units and is
                                ' scaled only after it is added to ProjectNetSurplus_Last(2).
                                If idgl4_2 = gl_code_undivided_profits_current Or idgl4_2 = gl_code_underivided_profits_current_LastYear Then
                                    If debit_2 Then
                                        total_amount_2 = total_debit_2 - total_credit_2
                                    Else
                                        total_amount_2 = total_credit_2 - total_debit_2
                                    End If
                                    ubahan_undivided_profits = ubahan_undivided_profits + total_amount_2
                                End If
                            Next
                        End If
                    End With

                    Dim net_surplus As Decimal

                    net_surplus = 0
                    ' With ProjectNetSurplus_Last(2) of 4,000,000 and undivided-profit balances
                    ' summing to 250,000, the total is 4,250,000, which the next line scales to
                    ' 4.25. If no account matched, the figure is just the scaled stored surplus.
                    net_surplus = ProjectNetSurplus_Last(2) + ubahan_undivided_profits

                    net_surplus = Math.Round(net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' Unlike the account rows, this row is added even when net_surplus is zero, as
                    ' long as the project table had rows; its gl1_name of EQUITY groups it with
                    ' the equity accounts.
                    Dim drNew2 As DataRow
                    drNew2 = myDataSetProcessed.BalanceSheet.NewRow()
                    drNew2("gl1_name") = "EQUITY"
                    drNew2("gl3_name") = "UNDIVIDED PROFITS"
                    If column_position > 5 Then
                        drNew2("other_total_amount_last") = net_surplus
                    Else
                        drNew2("total_amount_last") = net_surplus

                    End If
                    myDataSetProcessed.BalanceSheet.Rows.Add(drNew2)

                    ' The undivided-profits figure goes into both the liabilities-plus-equity and
                    ' the equity totals, converted from Decimal to Double for those fields.
                    If column_position > 5 Then
                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + CType(net_surplus, Double)
                        Total_Equity_Last_Other = Total_Equity_Last_Other + CType(net_surplus, Double)
                    Else
                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + CType(net_surplus, Double)
                        Total_Equity_Last = Total_Equity_Last + CType(net_surplus, Double)
                    End If

                    ' After these two additions, Equity_Last(2) holds the scaled equity and
                    ' fund-contribution balances plus this net surplus, and
                    ' Liabilities_Equity_Previous also includes the liabilities.
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + CType(net_surplus, Double)

                    Equity_Last(2) = Equity_Last(2) + net_surplus
                End If

            End With


        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Current-period counterpart for the fourth project, with the same two passes. It writes
    ''' total_amount or other_total_amount, fills one project1 to project10 column chosen by
    ''' column_position, and uses slot 3 of Liabilities_Equity, Equity and ProjectNetSurplus
    ''' together with the totals that lack the _Last suffix.
    ''' </summary>
    Private Sub ProcessData_Project4(ByVal column_position As Integer)
        Try
            ' Only slot 3 of the per-project arrays is reset, so figures that other projects
            ' stored in other slots survive this call.
            Liabilities_Equity(3) = 0
            Equity(3) = 0

            With dsProject4.Tables(0)
                If .Rows.Count > 0 Then
                    Dim idgl4 As String
                    Dim debit As Boolean
                    Dim total_debit As Double
                    Dim total_credit As Double
                    Dim total_amount As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i)("idgl4")
                        debit = .Rows(i)("debit")
                        total_debit = .Rows(i)("total_debit")
                        total_credit = .Rows(i)("total_credit")

                        total_amount = 0
                        If debit Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same millions scaling: a credit account with total_credit
                        ' 3,000,000 and total_debit 500,000 ends as 2.5.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If total_amount <> 0 Then
                            Dim gl3_name As String
                            Dim gl1_name As String
                            gl3_name = ""
                            Dim dr_array As DataRow()
                            ' As in the previous-period method, unmatched accounts are dropped and
                            ' only the first match names the row.
                            dr_array = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr_array.Count > 0 Then
                                Dim drNew As DataRow
                                drNew = myDataSetProcessed.BalanceSheet.NewRow()
                                gl1_name = dr_array(0)("gl1_name")
                                drNew("gl1_name") = dr_array(0)("gl1_name")
                                drNew("gl3_name") = dr_array(0)("consolidated_title")

                                ' column_position is used twice. The >5 split picks total_amount
                                ' or other_total_amount, and the Select below writes the same
                                ' amount into the matching projectN column. For example, 7 fills
                                ' other_total_amount and project7, while a value outside 1 to 10
                                ' fills no project column.
                                If column_position > 5 Then
                                    drNew("other_total_amount") = total_amount
                                Else
                                    drNew("total_amount") = total_amount
                                End If

                                Select Case column_position
                                    Case 1
                                        drNew("project1") = total_amount
                                    Case 2
                                        drNew("project2") = total_amount
                                    Case 3
                                        drNew("project3") = total_amount
                                    Case 4
                                        drNew("project4") = total_amount
                                    Case 5
                                        drNew("project5") = total_amount
                                    Case 6
                                        drNew("project6") = total_amount
                                    Case 7
                                        drNew("project7") = total_amount
                                    Case 8
                                        drNew("project8") = total_amount
                                    Case 9
                                        drNew("project9") = total_amount
                                    Case 10
                                        drNew("project10") = total_amount
                                End Select

                                myDataSetProcessed.BalanceSheet.Rows.Add(drNew)

                                'Liabilities and equity
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' The per-project sum goes to slot 3 and the report-wide sum
                                    ' to Total_Liabilities_Equity or its _Other counterpart, again
                                    ' with no reset in this method.
                                    Liabilities_Equity(3) = Liabilities_Equity(3) + total_amount

                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + total_amount
                                    Else
                                        Total_Liabilities_Equity = Total_Liabilities_Equity + total_amount
                                    End If
                                End If

                                ' Equity(3) takes the same subset of groups as the previous-period
                                ' methods: EQUITY and FUND CONTRIBUTIONS, but not LIABILITIES.
                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity(3) = Equity(3) + total_amount

                                    If column_position > 5 Then
                                        Total_Equity_Other = Total_Equity_Other + total_amount
                                    Else
                                        Total_Equity = Total_Equity + total_amount
                                    End If
                                End If

                            End If

                        End If
                    Next


                    Dim ubahan_undivided_profits As Double
                    ubahan_undivided_profits = 0

                    Dim gl_code_undivided_profits_current As String
                    Dim gl_code_underivided_profits_current_LastYear As String

                    gl_code_undivided_profits_current = Nothing
                    gl_code_underivided_profits_current_LastYear = Nothing

                    Dim project_id_untuk_komitmen_ekuiti As Integer
                    project_id_untuk_komitmen_ekuiti = project_id_array(3)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' The fourth project's codes come from the project4_idgl4 column of
                            ' the same two dtUndividedProfits rows.
                            gl_code_undivided_profits_current = .Rows(0)("project4_idgl4") & ""
                            gl_code_underivided_profits_current_LastYear = .Rows(1)("project4_idgl4") & ""
                        End If
                    End With


                    With dsProject4.Tables(0)
                        If .Rows.Count > 0 Then
                            Dim idgl4_2 As String
                            Dim debit_2 As Boolean
                            Dim total_debit_2 As Double
                            Dim total_credit_2 As Double
                            Dim total_amount_2 As Double

                            For i As Integer = 0 To .Rows.Count - 1
                                idgl4_2 = .Rows(i)("idgl4")
                                debit_2 = .Rows(i)("debit")
                                total_debit_2 = .Rows(i)("total_debit")
                                total_credit_2 = .Rows(i)("total_credit")

                                total_amount_2 = 0

                                ' A code that appears in several table rows is summed once per
                                ' row; if nothing matches, ubahan_undivided_profits stays 0.
                                If idgl4_2 = gl_code_undivided_profits_current Or idgl4_2 = gl_code_underivided_profits_current_LastYear Then
                                    If debit_2 Then
                                        total_amount_2 = total_debit_2 - total_credit_2
                                    Else
                                        total_amount_2 = total_credit_2 - total_debit_2
                                    End If
                                    ubahan_undivided_profits = ubahan_undivided_profits + total_amount_2
                                End If
                            Next
                        End If
                    End With

                    Dim net_surplus As Decimal

                    net_surplus = 0
                    ' For example, ProjectNetSurplus(3) of -600,000 with no matching
                    ' undivided-profit accounts gives -0.6 after scaling. That negative figure is
                    ' still written and still lowers the equity totals.
                    net_surplus = ProjectNetSurplus(3) + ubahan_undivided_profits

                    net_surplus = Math.Round(net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)

                    Dim drNew2 As DataRow
                    drNew2 = myDataSetProcessed.BalanceSheet.NewRow()
                    drNew2("gl1_name") = "EQUITY"
                    drNew2("gl3_name") = "UNDIVIDED PROFITS"
                    If column_position > 5 Then
                        drNew2("other_total_amount") = net_surplus
                    Else
                        drNew2("total_amount") = net_surplus
                    End If
                    ' The UNDIVIDED PROFITS row follows the same column routing as the account
                    ' rows, so it lands in the same projectN column as this project's accounts.
                    Select Case column_position
                        Case 1
                            drNew2("project1") = net_surplus
                        Case 2
                            drNew2("project2") = net_surplus
                        Case 3
                            drNew2("project3") = net_surplus
                        Case 4
                            drNew2("project4") = net_surplus
                        Case 5
                            drNew2("project5") = net_surplus
                        Case 6
                            drNew2("project6") = net_surplus
                        Case 7
                            drNew2("project7") = net_surplus
                        Case 8
                            drNew2("project8") = net_surplus
                        Case 9
                            drNew2("project9") = net_surplus
                        Case 10
                            drNew2("project10") = net_surplus
                    End Select
                    myDataSetProcessed.BalanceSheet.Rows.Add(drNew2)

                    If column_position > 5 Then
                        ' net_surplus is converted to Double before it is added to the report-wide
                        ' totals, matching the conversion the previous-period methods make with
                        ' CType.
                        Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + System.Convert.ToDouble(net_surplus)
                        Total_Equity_Other = Total_Equity_Other + System.Convert.ToDouble(net_surplus)
                    Else
                        Total_Liabilities_Equity = Total_Liabilities_Equity + System.Convert.ToDouble(net_surplus)
                        Total_Equity = Total_Equity + System.Convert.ToDouble(net_surplus)
                    End If

                    ' The per-project slots take the Decimal net surplus directly, which closes
                    ' this project's current-period liabilities-plus-equity and equity figures.
                    Liabilities_Equity(3) = Liabilities_Equity(3) + net_surplus
                    Equity(3) = Equity(3) + net_surplus


                End If

            End With

        Catch ex As Exception
            ' The error goes on to RefreshReport here too.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Previous-period counterpart for the fourth project. It follows the third project's
    ''' previous-period method step by step but uses slot 3 of Equity_Last and
    ''' ProjectNetSurplus_Last and the project4_idgl4 codes, and it writes no projectN column.
    ''' </summary>
    Private Sub ProcessData_Project4_Last(ByVal column_position As Integer)
        Try

            ' Resetting the shared Liabilities_Equity_Previous discards whatever the third
            ' project's previous-period call left there, while Equity_Last(2) is left untouched.
            Liabilities_Equity_Previous = 0
            Equity_Last(3) = 0

            With dsProject4_Last.Tables(0)
                If .Rows.Count > 0 Then
                    Dim idgl4 As String
                    Dim debit As Boolean
                    Dim total_debit As Double
                    Dim total_credit As Double
                    Dim total_amount As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i)("idgl4")
                        debit = .Rows(i)("debit")
                        total_debit = .Rows(i)("total_debit")
                        total_credit = .Rows(i)("total_credit")

                        total_amount = 0
                        If debit Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If


                        ' A debit account with total_debit 750,000 and total_credit 900,000 comes
                        ' out as -150,000, which scales to -0.15 and is still kept because it is
                        ' not zero.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If total_amount <> 0 Then
                            Dim gl3_name As String
                            Dim gl1_name As String
                            gl3_name = ""
                            Dim dr_array As DataRow()
                            ' The lookup keeps the first match only; accounts with no entry in
                            ' dtConsolidated_Detail are left out of the rows and totals.
                            dr_array = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr_array.Count > 0 Then
                                Dim drNew As DataRow
                                drNew = myDataSetProcessed.BalanceSheet.NewRow()
                                gl1_name = dr_array(0)("gl1_name")
                                drNew("gl1_name") = dr_array(0)("gl1_name")
                                drNew("gl3_name") = dr_array(0)("consolidated_title")

                                ' The same >5 split applies: 3 writes total_amount_last, 8 writes
                                ' other_total_amount_last.
                                If column_position > 5 Then
                                    drNew("other_total_amount_last") = total_amount
                                Else
                                    drNew("total_amount_last") = total_amount
                                End If

                                myDataSetProcessed.BalanceSheet.Rows.Add(drNew)

                                'Liabilities and equity
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' This feeds the shared previous-period sum and one of the two
                                    ' report-wide previous-period totals, depending on
                                    ' column_position.
                                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + total_amount

                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + total_amount
                                    Else
                                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + total_amount
                                    End If
                                End If

                                ' This slot excludes LIABILITIES, so Equity_Last(3) never exceeds
                                ' the equity share of the liabilities-plus-equity sum.
                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(3) = Equity_Last(3) + total_amount

                                    If column_position > 5 Then
                                        Total_Equity_Last_Other = Total_Equity_Last_Other + total_amount
                                    Else
                                        Total_Equity_Last = Total_Equity_Last + total_amount
                                    End If

                                End If

                            End If

                        End If
                    Next


                    Dim ubahan_undivided_profits As Double
                    ubahan_undivided_profits = 0

                    Dim gl_code_undivided_profits_awal As String
                    Dim gl_code_underivided_profits_akhir As String

                    gl_code_undivided_profits_awal = Nothing
                    gl_code_underivided_profits_akhir = Nothing

                    Dim project_id_untuk_komitmen_ekuiti As Integer
                    project_id_untuk_komitmen_ekuiti = project_id_array(3)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' awal takes the code from row 0 and akhir the code from row 1; during
                            ' the pass below, a row is summed if its idgl4 equals either code.
                            gl_code_undivided_profits_awal = .Rows(0)("project4_idgl4") & ""
                            gl_code_underivided_profits_akhir = .Rows(1)("project4_idgl4") & ""
                        End If
                    End With


                    With dsProject4_Last.Tables(0)
                        If .Rows.Count > 0 Then
                            Dim idgl4_2 As String
                            Dim debit_2 As Boolean
                            Dim total_debit_2 As Double
                            Dim total_credit_2 As Double
                            Dim total_amount_2 As Double

                            For i As Integer = 0 To .Rows.Count - 1
                                idgl4_2 = .Rows(i)("idgl4")
                                debit_2 = .Rows(i)("debit")
                                total_debit_2 = .Rows(i)("total_debit")
                                total_credit_2 = .Rows(i)("total_credit")

                                total_amount_2 = 0

                                ' The balance here stays unscaled, so it can be added directly to
                                ' ProjectNetSurplus_Last(3) before the single scaling step.
                                If idgl4_2 = gl_code_undivided_profits_awal Or idgl4_2 = gl_code_underivided_profits_akhir Then
                                    If debit_2 Then
                                        total_amount_2 = total_debit_2 - total_credit_2
                                    Else
                                        total_amount_2 = total_credit_2 - total_debit_2
                                    End If
                                    ubahan_undivided_profits = ubahan_undivided_profits + total_amount_2
                                End If

                            Next
                        End If
                    End With

                    Dim net_surplus As Decimal

                    net_surplus = 0
                    ' With ProjectNetSurplus_Last(3) of 1,000,000 and undivided-profit balances of
                    ' -200,000, the sum is 800,000, which scales to 0.8.
                    net_surplus = ProjectNetSurplus_Last(3) + ubahan_undivided_profits

                    net_surplus = Math.Round(net_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)


                    ' This row is added whenever the table had rows, even when net_surplus is
                    ' zero.
                    Dim drNew2 As DataRow
                    drNew2 = myDataSetProcessed.BalanceSheet.NewRow()
                    drNew2("gl1_name") = "EQUITY"
                    drNew2("gl3_name") = "UNDIVIDED PROFITS"

                    If column_position > 5 Then
                        drNew2("other_total_amount_last") = net_surplus
                    Else
                        drNew2("total_amount_last") = net_surplus

                    End If
                    myDataSetProcessed.BalanceSheet.Rows.Add(drNew2)

                    ' As with the account rows, position 6 and above feeds the _Last_Other totals
                    ' and 1 to 5 feed the plain _Last totals.
                    If column_position > 5 Then
                        Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + CType(net_surplus, Double)
                        Total_Equity_Last_Other = Total_Equity_Last_Other + CType(net_surplus, Double)

                    Else
                        Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + CType(net_surplus, Double)
                        Total_Equity_Last = Total_Equity_Last + CType(net_surplus, Double)
                    End If

                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + CType(net_surplus, Double)

                    ' Equity_Last(3) now holds the scaled equity and fund-contribution balances
                    ' plus this net surplus.
                    Equity_Last(3) = Equity_Last(3) + net_surplus

                End If

            End With


        Catch ex As Exception
            ' The error goes on to RefreshReport.
            Throw
        End Try
    End Sub

End Class
