' Builds balance-sheet rows for the ninth and tenth selected projects, for the current period and
' the last period. It also wires two setup dialogs and loads the project list. Each ProcessData
' method walks one project's account totals and turns each into a signed, scaled amount. It looks
' up that account's section and title in dtConsolidated_Detail, adds a row to
' myDataSetProcessed.BalanceSheet, and adds the amount to per-project and grand totals. It then
' appends one UNDIVIDED PROFITS row built from the surplus and deficit accounts named in
' dtUndividedProfits. The column_position argument sends amounts to the main columns (1 to 5) or
' the other columns (above 5), the same split Fill_Project uses for the ten header names, and the
' ProcessData methods read project_id_array, which Fill_Project fills.
Imports MySql.Data.MySqlClient
Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of rows in the project table from the last Fill_Project call that returned any rows.
    ''' </summary>
    Dim ProjectNumber As Integer
    ''' <summary>
    ''' Ten column headers: slots 0 to 4 come from the main project combo boxes and slots 5 to 9
    ''' from the other-project boxes, matching the split column_position makes at 5.
    ''' </summary>
    Dim ProjectNameHeader() As String

    ''' <summary>
    ''' Last-period pass for the ninth project, zero-based slot 8. It reads dsProject9_Last and
    ''' writes only the last-period total columns, with no per-project column. It fills
    ''' Equity_Last(8), the shared Liabilities_Equity_Previous and the *_Last grand totals.
    ''' </summary>
    Private Sub ProcessData_Project9_Last(ByVal column_position As Integer)
        Try
            ' Liabilities_Equity_Previous is shared with ProcessData_Project10_Last and both reset
            ' it, so it holds only the figure of whichever of the two ran last. Equity_Last(8) is
            ' cleared so that running the method again does not add twice.
            Liabilities_Equity_Previous = 0
            Equity_Last(8) = 0

            ' With no rows the whole method is skipped, including the undivided profits row, and
            ' only the two resets above take effect.
            With dsProject9_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idGL4 As String = .Rows(i).Item("idgl4")
                        ' Reading a DBNull into these Boolean or Double locals throws
                        ' InvalidCastException, which the Catch passes on.
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        Dim total_debit As Double = .Rows(i).Item("total_debit")
                        Dim total_credit As Double = .Rows(i).Item("total_credit")

                        Dim amount As Double = 0
                        ' The sign follows the account's debit flag. A debit account with debits
                        ' 5,000,000 and credits 1,500,000 gives 3,500,000, and a credit account
                        ' with credits 2,000,000 and debits 500,000 gives 1,500,000.
                        If debit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If
                        ' Scales by one millionth and rounds to six decimals, so 3,500,000 becomes
                        ' 3.5. A raw difference of 0.4 becomes 0.0000004 and rounds to 0.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        ' Accounts whose scaled amount is 0 get no row and add nothing to any
                        ' total.
                        If amount <> 0 Then
                            Dim BS_section As String = ""
                            ' Only the first matching detail row supplies the section and title.
                            ' An account with no match in dtConsolidated_Detail is left out of the
                            ' rows and totals even when its amount is not zero.
                            Dim dRowsDetail() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idGL4 & "'")
                            If dRowsDetail.Count > 0 Then
                                Dim myRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                BS_section = dRowsDetail(0).Item("gl1_name")

                                myRow("gl1_name") = dRowsDetail(0).Item("gl1_name")
                                myRow("gl3_name") = dRowsDetail(0).Item("consolidated_title")
                                ' Last-period amounts go only to total_amount_last or
                                ' other_total_amount_last. For example, column_position 7 fills
                                ' other_total_amount_last and column_position 3 fills
                                ' total_amount_last.
                                If column_position > 5 Then
                                    myRow("other_total_amount_last") = amount
                                Else
                                    myRow("total_amount_last") = amount
                                End If

                                myDataSetProcessed.BalanceSheet.Rows.Add(myRow)

                                ' LIABILITIES, EQUITY and FUND CONTRIBUTIONS all count toward
                                ' liabilities plus equity. The grand totals are only ever added to
                                ' here, so they build up over every project processed.
                                If BS_section = "LIABILITIES" Or BS_section = "EQUITY" Or BS_section = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity_Previous += amount
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other += amount
                                    Else
                                        Total_Liabilities_Equity_Last += amount
                                    End If
                                End If

                                ' EQUITY and FUND CONTRIBUTIONS count as equity as well, so an
                                ' equity amount of 1.5 raises both the liabilities-plus-equity
                                ' figures and the equity figures by 1.5.
                                If BS_section = "EQUITY" Or BS_section = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(8) += amount
                                    If column_position > 5 Then
                                        Total_Equity_Last_Other += amount
                                    Else
                                        Total_Equity_Last += amount
                                    End If
                                End If
                            End If
                        End If
                    Next

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    'UNDIVIDED PROFITS (Net Surplus/Deficit)
                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    Dim ProjectNetSurplus As Double = 0
                    Dim idgl4Surplus As String = Nothing
                    Dim idgl4Deficit As String = Nothing
                    Dim idproject As Integer = project_id_array(8)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Row 0 of dtUndividedProfits must hold the surplus account and row 1
                            ' the deficit account. With a single row the second read throws and
                            ' the report is not shown.
                            idgl4Surplus = .Rows(0).Item("project9_idgl4") & ""
                            idgl4Deficit = .Rows(1).Item("project9_idgl4") & ""
                        End If
                    End With

                    'add net surplus/deficit
                    With dsProject9_Last.Tables(0)
                        If .Rows.Count > 0 Then
                            ' Second pass over the same rows that picks out only the surplus and
                            ' deficit accounts. Amounts here stay unscaled and unrounded, so the
                            ' sum is rounded only once, below.
                            For i As Integer = 0 To .Rows.Count - 1
                                Dim idGL4 As String = .Rows(i).Item("idgl4")
                                Dim debit As Boolean = .Rows(i).Item("debit")
                                Dim total_debit As Double = .Rows(i).Item("total_debit")
                                Dim total_credit As Double = .Rows(i).Item("total_credit")

                                Dim amount As Double = 0
                                'to get undivided profits (gl4=6-13000 for surplus and gl4=6-23000 for deficit)
                                If idGL4 = idgl4Surplus Or idGL4 = idgl4Deficit Then
                                    If debit Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If

                                    ' Both accounts take their sign from their own debit flag and
                                    ' are then simply added: 3,000,000 from one and -1,000,000
                                    ' from the other net to 2,000,000.
                                    ProjectNetSurplus += amount
                                End If
                            Next
                        End If
                    End With

                    Dim totalUndividedProfits As Decimal = 0
                    ' ProjectNetSurplus_Last(8) is added before scaling, so it enters in the same
                    ' raw units as the account differences. For example, 500,000 plus 2,000,000
                    ' gives 2,500,000, which scales to 2.5. The Double sum converts to Decimal on
                    ' assignment.
                    totalUndividedProfits = ProjectNetSurplus_Last(8) + ProjectNetSurplus
                    totalUndividedProfits = Math.Round(totalUndividedProfits * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' Unlike the account rows, the undivided profits row is added even when its
                    ' total is 0.
                    Dim myRow_UndividedProfits As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    myRow_UndividedProfits("gl1_name") = "EQUITY"
                    myRow_UndividedProfits("gl3_name") = "UNDIVIDED PROFITS"
                    ' Uses the same column group as the account rows, so the undivided profits sit
                    ' beside the project's other last-period amounts.
                    If column_position > 5 Then
                        myRow_UndividedProfits("other_total_amount_last") = totalUndividedProfits
                    Else
                        myRow_UndividedProfits("total_amount_last") = totalUndividedProfits
                    End If

                    myDataSetProcessed.BalanceSheet.Rows.Add(myRow_UndividedProfits)

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                    If column_position > 5 Then
                        ' Undivided profits count toward both liabilities plus equity and equity,
                        ' in the grand totals of the chosen column group.
                        Total_Liabilities_Equity_Last_Other += totalUndividedProfits
                        Total_Equity_Last_Other += totalUndividedProfits
                    Else
                        Total_Liabilities_Equity_Last += totalUndividedProfits
                        Total_Equity_Last += totalUndividedProfits
                    End If


                    ' The per-project figures take the undivided profits too, so Equity_Last(8)
                    ' ends as the account equity plus the undivided profits.
                    Liabilities_Equity_Previous += totalUndividedProfits
                    Equity_Last(8) += totalUndividedProfits
                End If
            End With
        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Current-period pass for the tenth project, zero-based slot 9. Besides total_amount or
    ''' other_total_amount, it fills the projectN column chosen by column_position. It adds to
    ''' Liabilities_Equity(9), Equity(9) and the current-period grand totals, and its carried
    ''' surplus comes from ProjectNetSurplus(9).
    ''' </summary>
    Private Sub ProcessData_Project10(ByVal column_position As Integer)
        Try
            ' Clearing both slots lets the method run again without doubling the per-project
            ' figures.
            Liabilities_Equity(9) = 0
            Equity(9) = 0

            With dsProject10.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' A DBNull in debit or either total column throws InvalidCastException,
                        ' which the Catch rethrows.
                        Dim idGL4 As String = .Rows(i).Item("idgl4")
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        Dim total_debit As Double = .Rows(i).Item("total_debit")
                        Dim total_credit As Double = .Rows(i).Item("total_credit")

                        Dim amount As Double = 0
                        If debit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If
                        ' Same scaling as the last-period methods: a raw 2,000,000 becomes 2, and
                        ' a raw difference below 0.5 rounds to 0 and is skipped.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If amount <> 0 Then
                            Dim BS_section As String = ""
                            ' Only the first match gives the section and title, and an account
                            ' missing from dtConsolidated_Detail adds no row and no total.
                            Dim dRowsDetail() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idGL4 & "'")
                            If dRowsDetail.Count > 0 Then
                                Dim myRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                BS_section = dRowsDetail(0).Item("gl1_name")

                                myRow("gl1_name") = dRowsDetail(0).Item("gl1_name")
                                myRow("gl3_name") = dRowsDetail(0).Item("consolidated_title")
                                If column_position > 5 Then
                                    myRow("other_total_amount") = amount
                                Else
                                    myRow("total_amount") = amount
                                End If

                                ' The project column follows the position, not the project.
                                ' Column_position 10 writes project10, and a value outside 1 to 10
                                ' sets no project column.
                                Select Case column_position
                                    Case 1 : myRow("project1") = amount
                                    Case 2 : myRow("project2") = amount
                                    Case 3 : myRow("project3") = amount
                                    Case 4 : myRow("project4") = amount
                                    Case 5 : myRow("project5") = amount
                                    Case 6 : myRow("project6") = amount
                                    Case 7 : myRow("project7") = amount
                                    Case 8 : myRow("project8") = amount
                                    Case 9 : myRow("project9") = amount
                                    Case 10 : myRow("project10") = amount
                                End Select

                                myDataSetProcessed.BalanceSheet.Rows.Add(myRow)

                                ' Liabilities plus equity takes all three sections.
                                ' Total_Liabilities_Equity and Total_Liabilities_Equity_Other only
                                ' grow here, building up across every project processed.
                                If BS_section = "LIABILITIES" Or BS_section = "EQUITY" Or BS_section = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity(9) += amount
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Other += amount
                                    Else
                                        Total_Liabilities_Equity += amount
                                    End If
                                End If

                                ' Equity takes only EQUITY and FUND CONTRIBUTIONS, so a
                                ' LIABILITIES amount raises liabilities plus equity but leaves
                                ' Equity(9) unchanged.
                                If BS_section = "EQUITY" Or BS_section = "FUND CONTRIBUTIONS" Then
                                    Equity(9) += amount
                                    If column_position > 5 Then
                                        Total_Equity_Other += amount
                                    Else
                                        Total_Equity += amount
                                    End If
                                End If
                            End If
                        End If
                    Next

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    'UNDIVIDED PROFITS (Net Surplus/Deficit)
                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    Dim ProjectNetSurplusAmount As Double = 0
                    Dim idgl4Surplus As String = Nothing
                    Dim idgl4Deficit As String = Nothing
                    Dim idproject As Integer = project_id_array(9)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Same row layout as for the ninth project, with row 0 the surplus and
                            ' row 1 the deficit, read from the project10_idgl4 column.
                            idgl4Surplus = .Rows(0).Item("project10_idgl4") & ""
                            idgl4Deficit = .Rows(1).Item("project10_idgl4") & ""
                        End If
                    End With

                    'add net surplus/deficit
                    With dsProject10.Tables(0)
                        If .Rows.Count > 0 Then
                            ' Collects the raw, unscaled surplus and deficit amounts so the total
                            ' is scaled and rounded once after adding the carried figure.
                            For i As Integer = 0 To .Rows.Count - 1
                                Dim idGL4 As String = .Rows(i).Item("idgl4")
                                Dim debit As Boolean = .Rows(i).Item("debit")
                                Dim total_debit As Double = .Rows(i).Item("total_debit")
                                Dim total_credit As Double = .Rows(i).Item("total_credit")

                                Dim amount As Double = 0
                                'to get undivided profits (gl4=6-13000 for surplus and gl4=6-23000 for deficit)
                                If idGL4 = idgl4Surplus Or idGL4 = idgl4Deficit Then
                                    If debit Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If

                                    ProjectNetSurplusAmount += amount
                                End If
                            Next
                        End If
                    End With

                    Dim totalUndividedProfits As Decimal = 0
                    ' ProjectNetSurplus(9) is the current-period carried figure in raw units. For
                    ' example, 1,000,000 plus an account net of 250,000 gives 1,250,000, which
                    ' scales to 1.25.
                    totalUndividedProfits = ProjectNetSurplus(9) + ProjectNetSurplusAmount
                    totalUndividedProfits = Math.Round(totalUndividedProfits * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' Added even when the total is 0, so each processed project with rows always
                    ' shows an UNDIVIDED PROFITS line.
                    Dim myRow_UndividedProfits As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    myRow_UndividedProfits("gl1_name") = "EQUITY"
                    myRow_UndividedProfits("gl3_name") = "UNDIVIDED PROFITS"
                    If column_position > 5 Then
                        myRow_UndividedProfits("other_total_amount") = totalUndividedProfits
                    Else
                        myRow_UndividedProfits("total_amount") = totalUndividedProfits
                    End If

                    ' Same position-to-column mapping as the account rows, so column_position 10
                    ' puts the undivided profits in project10 next to the project's other amounts.
                    Select Case column_position
                        Case 1 : myRow_UndividedProfits("project1") = totalUndividedProfits
                        Case 2 : myRow_UndividedProfits("project2") = totalUndividedProfits
                        Case 3 : myRow_UndividedProfits("project3") = totalUndividedProfits
                        Case 4 : myRow_UndividedProfits("project4") = totalUndividedProfits
                        Case 5 : myRow_UndividedProfits("project5") = totalUndividedProfits
                        Case 6 : myRow_UndividedProfits("project6") = totalUndividedProfits
                        Case 7 : myRow_UndividedProfits("project7") = totalUndividedProfits
                        Case 8 : myRow_UndividedProfits("project8") = totalUndividedProfits
                        Case 9 : myRow_UndividedProfits("project9") = totalUndividedProfits
                        Case 10 : myRow_UndividedProfits("project10") = totalUndividedProfits
                    End Select

                    myDataSetProcessed.BalanceSheet.Rows.Add(myRow_UndividedProfits)

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                    If column_position > 5 Then
                        ' Undivided profits raise the liabilities-plus-equity and equity grand
                        ' totals of the same column group used for the rows.
                        Total_Liabilities_Equity_Other += totalUndividedProfits
                        Total_Equity_Other += totalUndividedProfits
                    Else
                        Total_Liabilities_Equity += totalUndividedProfits
                        Total_Equity += totalUndividedProfits
                    End If

                    ' Leaves Equity(9) as the account equity plus the undivided profits, and
                    ' Liabilities_Equity(9) as liabilities plus that equity.
                    Liabilities_Equity(9) += totalUndividedProfits
                    Equity(9) += totalUndividedProfits
                End If
            End With
        Catch ex As Exception
            ' Throw with no operand rethrows the same exception with its stack, so the caller sees
            ' the failure and no partial result is reported as complete.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Last-period pass for the tenth project, with the same steps as ProcessData_Project9_Last. It
    ''' reads dsProject10_Last and fills Equity_Last(9). The surplus and deficit ids come from
    ''' project10_idgl4, with ProjectNetSurplus_Last(9) carried in.
    ''' </summary>
    Private Sub ProcessData_Project10_Last(ByVal column_position As Integer)
        Try
            ' Resetting the shared Liabilities_Equity_Previous drops whatever
            ' ProcessData_Project9_Last left in it.
            Liabilities_Equity_Previous = 0
            Equity_Last(9) = 0

            With dsProject10_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idGL4 As String = .Rows(i).Item("idgl4")
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        Dim total_debit As Double = .Rows(i).Item("total_debit")
                        Dim total_credit As Double = .Rows(i).Item("total_credit")

                        Dim amount As Double = 0
                        If debit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If
                        ' A raw difference of 750,000 becomes 0.75, and anything rounding to 0 is
                        ' dropped by the next check.
                        amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If amount <> 0 Then
                            Dim BS_section As String = ""
                            ' First match only, and an account missing from dtConsolidated_Detail
                            ' is left out of the rows and totals.
                            Dim dRowsDetail() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idGL4 & "'")
                            If dRowsDetail.Count > 0 Then
                                Dim myRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                                BS_section = dRowsDetail(0).Item("gl1_name")

                                myRow("gl1_name") = dRowsDetail(0).Item("gl1_name")
                                myRow("gl3_name") = dRowsDetail(0).Item("consolidated_title")
                                ' Like the ninth-project pass, last-period rows fill only a total
                                ' column and no projectN column.
                                If column_position > 5 Then
                                    myRow("other_total_amount_last") = amount
                                Else
                                    myRow("total_amount_last") = amount
                                End If

                                myDataSetProcessed.BalanceSheet.Rows.Add(myRow)

                                ' Liabilities_Equity_Previous grows by every liabilities, equity
                                ' or fund-contributions amount; the *_Last grand totals build up
                                ' across projects.
                                If BS_section = "LIABILITIES" Or BS_section = "EQUITY" Or BS_section = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity_Previous += amount
                                    If column_position > 5 Then
                                        Total_Liabilities_Equity_Last_Other += amount
                                    Else
                                        Total_Liabilities_Equity_Last += amount
                                    End If
                                End If

                                ' Only equity-type sections reach Equity_Last(9) and the
                                ' last-period equity totals.
                                If BS_section = "EQUITY" Or BS_section = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(9) += amount
                                    If column_position > 5 Then
                                        Total_Equity_Last_Other += amount
                                    Else
                                        Total_Equity_Last += amount
                                    End If
                                End If
                            End If
                        End If
                    Next

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    'UNDIVIDED PROFITS (Net Surplus/Deficit)
                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    Dim ProjectNetSurplus As Double = 0
                    Dim idgl4Surplus As String = Nothing
                    Dim idgl4Deficit As String = Nothing
                    Dim idproject As Integer = project_id_array(9)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            idgl4Surplus = .Rows(0).Item("project10_idgl4") & ""
                            idgl4Deficit = .Rows(1).Item("project10_idgl4") & ""
                        End If
                    End With

                    'add net surplus/deficit
                    With dsProject10_Last.Tables(0)
                        If .Rows.Count > 0 Then
                            ' Raw amounts for the surplus and deficit accounts only, rounded once
                            ' with the carried figure below.
                            For i As Integer = 0 To .Rows.Count - 1
                                Dim idGL4 As String = .Rows(i).Item("idgl4")
                                Dim debit As Boolean = .Rows(i).Item("debit")
                                Dim total_debit As Double = .Rows(i).Item("total_debit")
                                Dim total_credit As Double = .Rows(i).Item("total_credit")

                                Dim amount As Double = 0
                                'to get undivided profits (gl4=6-13000 for surplus and gl4=6-23000 for deficit)
                                If idGL4 = idgl4Surplus Or idGL4 = idgl4Deficit Then
                                    If debit Then
                                        amount = total_debit - total_credit
                                    Else
                                        amount = total_credit - total_debit
                                    End If

                                    ProjectNetSurplus += amount
                                End If
                            Next
                        End If
                    End With

                    Dim totalUndividedProfits As Decimal = 0
                    ' ProjectNetSurplus_Last(9) joins before scaling. For example, -400,000 plus
                    ' 1,400,000 gives 1,000,000, which scales to 1.
                    totalUndividedProfits = ProjectNetSurplus_Last(9) + ProjectNetSurplus
                    totalUndividedProfits = Math.Round(totalUndividedProfits * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' Added even when the total is 0, in the last-period total column of the
                    ' chosen group.
                    Dim myRow_UndividedProfits As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    myRow_UndividedProfits("gl1_name") = "EQUITY"
                    myRow_UndividedProfits("gl3_name") = "UNDIVIDED PROFITS"
                    If column_position > 5 Then
                        myRow_UndividedProfits("other_total_amount_last") = totalUndividedProfits
                    Else
                        myRow_UndividedProfits("total_amount_last") = totalUndividedProfits
                    End If

                    myDataSetProcessed.BalanceSheet.Rows.Add(myRow_UndividedProfits)

                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                    If column_position > 5 Then
                        ' Undivided profits go into both last-period grand totals of the same
                        ' column group as the account rows.
                        Total_Liabilities_Equity_Last_Other += totalUndividedProfits
                        Total_Equity_Last_Other += totalUndividedProfits
                    Else
                        Total_Liabilities_Equity_Last += totalUndividedProfits
                        Total_Equity_Last += totalUndividedProfits
                    End If

                    ' Completes the per-project last-period figures with the undivided profits.
                    Liabilities_Equity_Previous += totalUndividedProfits
                    Equity_Last(9) += totalUndividedProfits
                End If
            End With
        Catch ex As Exception
            ' Rethrows the original exception unchanged so the caller stops processing.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets the document type and description before ShowDialog, which blocks until the dialog
    ''' closes, so they are in place when it opens. fPrintingSetup has to be created before this
    ''' click.
    ''' </summary>
    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        fPrintingSetup.document_type_pass = "FINANCIAL CONDITION"
        fPrintingSetup.description_pass = "BALANCE SHEET"
        fPrintingSetup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes the same document type as the printing setup before opening the modal signatories
    ''' dialog, which likewise has to be created beforehand.
    ''' </summary>
    Private Sub ButtonSignatoriesSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSignatoriesSetup.Click
        fSignatories.document_pass = "FINANCIAL CONDITION"
        fSignatories.ShowDialog()
    End Sub

    Dim fPrintingSetup As frmPrintingSetupPerReport
    Dim fSignatories As frmSignatories
    ''' <summary>
    ''' Reused by Fill_Project for the project table; it must exist before Fill_Project runs, since
    ''' that method clears and refills it.
    ''' </summary>
    Dim myTable As DataTable

    ''' <summary>
    ''' Rebuilds project_id_array and ProjectNameHeader from the form and the project table. Errors
    ''' show a message box and are not rethrown, so the caller goes on with whatever was filled
    ''' before the failure.
    ''' </summary>
    Private Sub Fill_Project()
        Try
            Dim i As Integer
            ' Zeroing first leaves 0 in every slot the project table does not fill.
            For i = 0 To 9
                project_id_array(i) = 0
            Next

            ProjectNameHeader(0) = ComboBoxProject1.Text
            ProjectNameHeader(1) = ComboBoxProject2.Text
            ProjectNameHeader(2) = ComboBoxProject3.Text
            ProjectNameHeader(3) = ComboBoxProject4.Text
            ProjectNameHeader(4) = ComboBoxProject5.Text

            ProjectNameHeader(5) = ComboBoxOtherProject1.Text
            ProjectNameHeader(6) = ComboBoxOtherProject2.Text
            ProjectNameHeader(7) = ComboBoxOtherProject3.Text
            ProjectNameHeader(8) = ComboBoxOtherProject4.Text
            ProjectNameHeader(9) = ComboBoxOtherProject5.Text

            ' Ordering by idproject fixes which project ends up in each slot of project_id_array.
            myCommand.CommandText = "SELECT * FROM project ORDER BY idproject ASC"
            myAdapter.SelectCommand = myCommand
            ' Clearing first keeps rows from an earlier call from piling up, since Fill adds to
            ' the rows already in the table.
            myTable.Clear()
            myAdapter.Fill(myTable)
            With myTable
                If .Rows.Count > 0 Then
                    ' ProjectNumber changes only when the table has rows; with none it keeps its
                    ' last value and all ids stay 0. Only the first ten projects by id get a slot.
                    ProjectNumber = .Rows.Count
                    For i = 0 To Math.Min(.Rows.Count, project_id_array.Length) - 1
                        project_id_array(i) = .Rows(i).Item("idproject")
                    Next

                End If
            End With
        Catch ex As Exception
            ' Unlike the ProcessData methods, the error is only shown and then swallowed.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
