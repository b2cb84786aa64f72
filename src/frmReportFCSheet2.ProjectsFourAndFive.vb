' Builds the project 4 and project 5 parts of a balance sheet in myDataSetProcessed.BalanceSheet,
' for the current year and for the previous year. Each method nets every account row of its
' project dataset by that row's debit flag and converts the result to millions. It keeps only
' accounts found in dtConsolidated_Detail and appends one report row per account. It then appends
' an undivided profits row built from ProjectNetSurplus or ProjectNetSurplus_Last plus the two
' undivided profits accounts named in dtUndividedProfits. Current-year methods write total_amount
' and a caller-chosen project column, while previous-year methods write only total_amount_last.
' All of them read form-level datasets and lookup tables they never load, and they add into shared
' per-project slots and running grand totals.
Partial Public Class frmReportFCSheet2
    Inherits Form

    'Project datasets

    ''' <summary>
    ''' Adds this project's current-year balance sheet rows, in millions, under the chosen report
    ''' column, then adds one undivided profits row. Slot 3 of Liabilities_Equity and Equity is
    ''' rebuilt from zero on each call. Total_Liabilities_Equity and Total_Equity only grow here, so
    ''' they must be cleared once before all projects are processed.
    ''' </summary>
    Private Sub ProcessData_Project4(ByVal column_position As Integer)
        ' Rows and totals are added as the loop goes, so if a later step fails, everything added
        ' before the failure stays in BalanceSheet and in the totals when the exception leaves.
        Try

            ' Fixed slot for this project in Liabilities_Equity, Equity and ProjectNetSurplus. It
            ' matches the position read from project_id_array below.
            Dim project_zero_based_index As Integer = 3

            ' BalanceSheet is never cleared here, so a second call in the same pass appends a
            ' second set of rows for this project and counts it twice in the grand totals.
            Liabilities_Equity(project_zero_based_index) = 0
            Equity(project_zero_based_index) = 0

            ' Only the first table of dsProject4 is read, and each of its rows must carry idgl4,
            ' debit, total_debit and total_credit.
            With dsProject4.Tables(0)

                ' An empty dataset adds neither account rows nor an undivided profits row, and
                ' leaves this project's slots at the zero set above.
                If .Rows.Count > 0 Then

                    For i As Integer = 0 To .Rows.Count - 1
                        ' The account id serves as the lookup key into dtConsolidated_Detail here
                        ' and, in the second loop, to pick out the undivided profits accounts.
                        Dim idgl4 As String = .Rows(i)("idgl4")

                        ' The flag is read per dataset row, so the sign rule below follows
                        ' whatever each row says rather than a per-account setting.
                        Dim debit As Boolean = .Rows(i)("debit")
                        Dim total_debit As Double = .Rows(i)("total_debit")
                        Dim total_credit As Double = .Rows(i)("total_credit")

                        Dim total_amount As Double = 0

                        ' Debit-normal accounts take debit minus credit and the rest take credit
                        ' minus debit, so an account carrying its normal balance comes out
                        ' positive.
                        If debit Then
                            ' For example, a row with debit True, total_debit 3,000,000 and
                            ' total_credit 1,250,000 nets to 1,750,000.
                            total_amount = total_debit - total_credit
                        Else
                            ' For example, a row with debit False, total_credit 5,000,000 and
                            ' total_debit 200,000 nets to 4,800,000. An account holding the
                            ' opposite balance comes out negative and is kept as a negative
                            ' amount.
                            total_amount = total_credit - total_debit
                        End If

                        ' Converts to millions at six decimals, so 1,234,567.891 becomes 1.234568.
                        ' Any net below 0.5 in absolute value rounds to 0 and is dropped by the
                        ' next check.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        ' Accounts that net to zero are skipped before the lookup, so even a
                        ' mapped account adds no row and no total.
                        If total_amount <> 0 Then

                            Dim gl3_name As String = ""

                            ' Only accounts mapped in dtConsolidated_Detail reach the report; an
                            ' unmapped account adds no row and no total. When several rows match,
                            ' the first one supplies the group and the title.
                            Dim dr2() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr2.Count > 0 Then

                                ' NewRow only builds a row with the table's schema. The row joins
                                ' the table at Rows.Add below, after its project column is set.
                                Dim myNewRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                ' gl1_name sets both the report group and which totals the amount
                                ' joins below, while consolidated_title becomes the display
                                ' caption in gl3_name.
                                Dim gl1_name As String = dr2(0)("gl1_name")

                                myNewRow("gl1_name") = dr2(0)("gl1_name")
                                myNewRow("gl3_name") = dr2(0)("consolidated_title")
                                ' total_amount receives the rounded amount whatever
                                ' column_position is.
                                myNewRow("total_amount") = total_amount

                                ' column_position picks the report column independently of the
                                ' array slot. A value outside 1 to 10 fills no project column,
                                ' though total_amount is still set.
                                Select Case column_position
                                    ' For example, ProcessData_Project4(2) writes project 4's
                                    ' amounts into project2, while the totals still go to slot 3.
                                    Case 1
                                        myNewRow("project1") = total_amount
                                    Case 2
                                        myNewRow("project2") = total_amount
                                    Case 3
                                        myNewRow("project3") = total_amount
                                    Case 4
                                        myNewRow("project4") = total_amount
                                    Case 5
                                        myNewRow("project5") = total_amount
                                    Case 6
                                        myNewRow("project6") = total_amount
                                    Case 7
                                        myNewRow("project7") = total_amount
                                    Case 8
                                        myNewRow("project8") = total_amount
                                    Case 9
                                        myNewRow("project9") = total_amount
                                    Case 10
                                        myNewRow("project10") = total_amount
                                End Select

                                ' Each mapped account with a non-zero net becomes its own row, so
                                ' two dataset rows with the same idgl4 give two report rows.
                                myDataSetProcessed.BalanceSheet.Rows.Add(myNewRow)

                                ' Liability and equity groups feed the liabilities-plus-equity
                                ' totals. Other groups still get a report row but touch no total
                                ' kept here. The group names must match exactly.
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' For example, a LIABILITIES row of 2.0 adds 2.0 here and to
                                    ' Total_Liabilities_Equity only. An EQUITY row of 1.5 adds 1.5
                                    ' here and again in the equity block below.
                                    Liabilities_Equity(project_zero_based_index) = Liabilities_Equity(project_zero_based_index) + total_amount
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + total_amount
                                End If

                                ' Equity and fund contributions also count as equity, so every
                                ' amount added here was already added to liabilities plus equity
                                ' above.
                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity(project_zero_based_index) = Equity(project_zero_based_index) + total_amount
                                    Total_Equity = Total_Equity + total_amount
                                End If

                            End If

                        End If

                    Next

                    '----------------------------------------------------------------------------------
                    'ADD NET SURPLUS
                    '----------------------------------------------------------------------------------
                    Dim total_amount_net As Double = 0

                    ' These stay Nothing when dtUndividedProfits has no rows. VB compares Nothing
                    ' as an empty string, so in that case only a dataset row with an empty idgl4
                    ' would match in the loop below.
                    Dim project_undivided_profits_debit As String = Nothing
                    Dim project_undivided_profits_credit As String = Nothing

                    Dim id_project As Integer = project_id_array(3)

                    ' Row 0 holds the debit-side undivided profits account and row 1 the
                    ' credit-side one, each taken from this project's own column.
                    With dtUndividedProfits
                        ' Once the table has any row it must have at least two, because row 1 is
                        ' read without a further count check.
                        If .Rows.Count > 0 Then
                            ' Appending an empty string turns a DBNull cell into an empty string,
                            ' so the String assignment does not fail on a missing id.
                            project_undivided_profits_debit = .Rows(0)("project4_idgl4") & ""
                            project_undivided_profits_credit = .Rows(1)("project4_idgl4") & ""
                        End If
                    End With

                    'Add yearly diff
                    With dsProject4.Tables(0)
                        If .Rows.Count > 0 Then

                            ' Only the two undivided profits accounts are summed here, in full
                            ' units and unrounded, unlike the per-account amounts above.
                            For i As Integer = 0 To .Rows.Count - 1

                                Dim idgl4 As String = .Rows(i)("idgl4")

                                Dim debit As Boolean = .Rows(i)("debit")

                                Dim debit_amount As Double = .Rows(i)("total_debit")
                                Dim credit_amount As Double = .Rows(i)("total_credit")

                                Dim net_amount As Double = 0

                                ' Each matching row is netted by its own debit flag, not by
                                ' whether it matched the debit-side or the credit-side id. For
                                ' example, a debit-side row with debit True, 100,000 debits and
                                ' 40,000 credits gives 60,000, and a credit-side row with debit
                                ' False, 700,000 credits and 100,000 debits gives 600,000, so
                                ' total_amount_net is 660,000.
                                If idgl4 = project_undivided_profits_debit Or idgl4 = project_undivided_profits_credit Then
                                    If debit Then
                                        net_amount = debit_amount - credit_amount
                                    Else
                                        net_amount = credit_amount - debit_amount
                                    End If
                                    total_amount_net = total_amount_net + net_amount
                                End If

                            Next

                        End If
                    End With

                    '-----------------------
                    'process current year
                    '-----------------------
                    Dim project_net_surplus As Decimal

                    ' The stored net surplus and the net of the two undivided profits accounts are
                    ' both in full currency units and are converted to millions only after adding.
                    ' For example, 2,500,000 + 500,000 = 3,000,000 gives 3.000000.
                    project_net_surplus = ProjectNetSurplus(project_zero_based_index) + total_amount_net
                    ' The rounding is done on a Double, and the result is converted back to
                    ' Decimal on assignment, so it keeps six decimals.
                    project_net_surplus = Math.Round(CDbl(project_net_surplus) * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' The undivided profits row counts in both the equity total and the
                    ' liabilities-plus-equity total, just as a mapped equity account does.
                    Dim liabilities_row As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    ' Unlike the account rows, this row is added even when project_net_surplus
                    ' rounds to zero, as long as the project dataset had rows.
                    liabilities_row("gl1_name") = "EQUITY"
                    ' The group is the fixed string EQUITY, so this row falls under the same
                    ' gl1_name as mapped equity accounts.
                    liabilities_row("gl3_name") = "UNDIVIDED PROFITS"
                    liabilities_row("total_amount") = project_net_surplus

                    ' Same column rule as for the account rows, so the undivided profits row lands
                    ' in the same report column as this project's accounts.
                    Select Case column_position
                        Case 1
                            liabilities_row("project1") = project_net_surplus
                        Case 2
                            liabilities_row("project2") = project_net_surplus
                        Case 3
                            liabilities_row("project3") = project_net_surplus
                        Case 4
                            liabilities_row("project4") = project_net_surplus
                        Case 5
                            liabilities_row("project5") = project_net_surplus
                        Case 6
                            liabilities_row("project6") = project_net_surplus
                        Case 7
                            liabilities_row("project7") = project_net_surplus
                        Case 8
                            liabilities_row("project8") = project_net_surplus
                        Case 9
                            liabilities_row("project9") = project_net_surplus
                        Case 10
                            liabilities_row("project10") = project_net_surplus
                    End Select

                    liabilities_row("total_amount") = project_net_surplus

                    ' The row is appended after all of this project's account rows, so it follows
                    ' them in BalanceSheet order.
                    myDataSetProcessed.BalanceSheet.Rows.Add(liabilities_row)
                    Liabilities_Equity(project_zero_based_index) = Liabilities_Equity(project_zero_based_index) + project_net_surplus
                    Total_Liabilities_Equity = Total_Liabilities_Equity + project_net_surplus

                    Equity(project_zero_based_index) = Equity(project_zero_based_index) + project_net_surplus
                    Total_Equity = Total_Equity + project_net_surplus

                End If

            End With

        Catch myEx As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Previous-year counterpart of ProcessData_Project4. It fills only total_amount_last and no
    ''' project column, so last year shows only in the total column.
    ''' </summary>
    Private Sub ProcessData_Project4_Last()
        Try

            ' Same slot as in the current-year method, but here it indexes only Equity_Last and
            ' ProjectNetSurplus_Last, because the previous-year liabilities-plus-equity figure is
            ' a single field.
            Dim project_zero_based_index As Integer = 3

            ' Reset on every previous-year call, so this holds the liabilities and equity of
            ' whichever project was processed last. The sum over all projects is kept in
            ' Total_Liabilities_Equity_Last.
            Liabilities_Equity_Previous = 0
            ' Only this project's equity slot is zeroed. Total_Equity_Last and
            ' Total_Liabilities_Equity_Last keep accumulating across calls.
            Equity_Last(project_zero_based_index) = 0

            ' Reads the previous-year dataset, which must have the same four columns as
            ' dsProject4.
            With dsProject4_Last.Tables(0)

                If .Rows.Count > 0 Then

                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(i)("idgl4")

                        Dim debit As Boolean = .Rows(i)("debit")
                        Dim total_debit As Double = .Rows(i)("total_debit")
                        Dim total_credit As Double = .Rows(i)("total_credit")

                        Dim total_amount As Double = 0

                        If debit Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Same six-decimal conversion to millions as the current year, so nets
                        ' below 0.5 are dropped here too.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        ' Accounts that net to zero are skipped, as in the current year.
                        If total_amount <> 0 Then

                            Dim gl3_name As String = ""

                            ' Both years use the same mapping table, so an account missing from
                            ' dtConsolidated_Detail is left out of the previous-year column too.
                            Dim dr2() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr2.Count > 0 Then

                                Dim myNewRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                Dim gl1_name As String = dr2(0)("gl1_name")

                                myNewRow("gl1_name") = dr2(0)("gl1_name")
                                myNewRow("gl3_name") = dr2(0)("consolidated_title")
                                ' The previous-year amount goes into its own row with only
                                ' total_amount_last set. Current-year rows for the same account
                                ' remain separate rows in the same table.
                                myNewRow("total_amount_last") = total_amount

                                ' The row is appended to the same BalanceSheet table as the
                                ' current-year rows, after whatever rows are already there.
                                myDataSetProcessed.BalanceSheet.Rows.Add(myNewRow)

                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' For example, a LIABILITIES row of 0.8 and an EQUITY row of
                                    ' 1.2 leave Liabilities_Equity_Previous at 2.0 and add 2.0 to
                                    ' Total_Liabilities_Equity_Last. Only the 1.2 reaches the
                                    ' equity fields below.
                                    Liabilities_Equity_Previous += total_amount
                                    Total_Liabilities_Equity_Last += total_amount
                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(project_zero_based_index) = Equity_Last(project_zero_based_index) + total_amount
                                    Total_Equity_Last = Total_Equity_Last + total_amount
                                End If
                            End If

                        End If

                    Next

                    '----------------------------------------------------------------------------------
                    'ADD NET SURPLUS
                    '----------------------------------------------------------------------------------
                    Dim total_amount_net As Double = 0

                    Dim project_undivided_profits_debit As String = Nothing
                    Dim project_undivided_profits_credit As String = Nothing

                    Dim id_project As Integer = project_id_array(3)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Same two-row precondition and DBNull handling as in the current-year
                            ' method. The ids come from the same project4_idgl4 column, so both
                            ' years use one pair of accounts.
                            project_undivided_profits_debit = .Rows(0)("project4_idgl4") & ""
                            project_undivided_profits_credit = .Rows(1)("project4_idgl4") & ""
                        End If
                    End With

                    'Add yearly diff
                    With dsProject4_Last.Tables(0)
                        If .Rows.Count > 0 Then

                            For i As Integer = 0 To .Rows.Count - 1

                                Dim idgl4 As String = .Rows(i)("idgl4")

                                Dim debit As Boolean = .Rows(i)("debit")

                                Dim debit_amount As Double = .Rows(i)("total_debit")
                                Dim credit_amount As Double = .Rows(i)("total_credit")

                                Dim net_amount As Double = 0

                                ' The sum is in full units and unrounded, so small balances that
                                ' the first loop dropped as zero still count toward the undivided
                                ' profits.
                                If idgl4 = project_undivided_profits_debit Or idgl4 = project_undivided_profits_credit Then
                                    If debit Then
                                        net_amount = debit_amount - credit_amount
                                    Else
                                        net_amount = credit_amount - debit_amount
                                    End If
                                    total_amount_net = total_amount_net + net_amount
                                End If
                            Next

                        End If
                    End With

                    Dim project_net_surplus As Decimal

                    ' Same conversion as the current year, but it starts from
                    ' ProjectNetSurplus_Last. For example, 1,800,000 + 200,000 gives 2.000000.
                    project_net_surplus = ProjectNetSurplus_Last(project_zero_based_index) + total_amount_net
                    project_net_surplus = Math.Round(CDbl(project_net_surplus) * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' This row is added even when the result is zero, as in the current year.
                    Dim liabilities_row As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    liabilities_row("gl1_name") = "EQUITY"
                    liabilities_row("gl3_name") = "UNDIVIDED PROFITS"
                    ' Like the account rows above, this previous-year undivided profits row
                    ' carries no project column.
                    liabilities_row("total_amount_last") = project_net_surplus
                    myDataSetProcessed.BalanceSheet.Rows.Add(liabilities_row)
                    ' Liabilities_Equity_Previous also takes in the undivided profits, so after
                    ' this call it holds the project's full previous-year liabilities plus equity.
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + project_net_surplus
                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + project_net_surplus

                    Equity_Last(project_zero_based_index) = Equity_Last(project_zero_based_index) + project_net_surplus
                    Total_Equity_Last = Total_Equity_Last + project_net_surplus

                End If

            End With

        Catch myEx As Exception
            ' Throw without an operand rethrows the caught exception with its original stack
            ' trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData_Project4, but for slot 4 and the project5_idgl4 column of
    ''' dtUndividedProfits.
    ''' </summary>
    Private Sub ProcessData_Project5(ByVal column_position As Integer)
        Try

            ' Slot 4 is hard-coded to match project_id_array(4) read below, and it is separate
            ' from slot 3 used by the project 4 methods.
            Dim project_zero_based_index As Integer = 4

            ' Zeroing happens before the dataset is checked, so an empty dsProject5 leaves both
            ' slots at zero.
            Liabilities_Equity(project_zero_based_index) = 0
            Equity(project_zero_based_index) = 0

            ' Reads dsProject5, which must have the same columns as dsProject4, and applies the
            ' same rules.
            With dsProject5.Tables(0)

                If .Rows.Count > 0 Then

                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(i)("idgl4")

                        Dim debit As Boolean = .Rows(i)("debit")
                        Dim total_debit As Double = .Rows(i)("total_debit")
                        Dim total_credit As Double = .Rows(i)("total_credit")

                        Dim total_amount As Double = 0

                        If debit Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Same conversion to millions. For example, 987,654.4 becomes 0.987654.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If total_amount <> 0 Then

                            Dim gl3_name As String = ""

                            ' Same exact-id lookup as for project 4, and the first matching
                            ' mapping row again supplies the group and the title.
                            Dim dr2() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr2.Count > 0 Then

                                Dim myNewRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                Dim gl1_name As String = dr2(0)("gl1_name")

                                myNewRow("gl1_name") = dr2(0)("gl1_name")
                                myNewRow("gl3_name") = dr2(0)("consolidated_title")
                                myNewRow("total_amount") = total_amount

                                ' column_position is independent of slot 4, so the caller decides
                                ' which report column project 5 appears in.
                                Select Case column_position
                                    Case 1
                                        myNewRow("project1") = total_amount
                                    Case 2
                                        myNewRow("project2") = total_amount
                                    Case 3
                                        myNewRow("project3") = total_amount
                                    Case 4
                                        myNewRow("project4") = total_amount
                                    Case 5
                                        myNewRow("project5") = total_amount
                                    Case 6
                                        myNewRow("project6") = total_amount
                                    Case 7
                                        myNewRow("project7") = total_amount
                                    Case 8
                                        myNewRow("project8") = total_amount
                                    Case 9
                                        myNewRow("project9") = total_amount
                                    Case 10
                                        myNewRow("project10") = total_amount
                                End Select

                                myDataSetProcessed.BalanceSheet.Rows.Add(myNewRow)

                                ' Same group rule: LIABILITIES adds here only, while EQUITY and
                                ' FUND CONTRIBUTIONS add here and to the equity fields below.
                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Liabilities_Equity(project_zero_based_index) = Liabilities_Equity(project_zero_based_index) + total_amount
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + total_amount
                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity(project_zero_based_index) = Equity(project_zero_based_index) + total_amount
                                    Total_Equity = Total_Equity + total_amount
                                End If

                            End If

                        End If

                    Next

                    '----------------------------------------------------------------------------------
                    'ADD NET SURPLUS
                    '----------------------------------------------------------------------------------
                    Dim total_amount_net As Double = 0

                    Dim project_undivided_profits_debit As String = Nothing
                    Dim project_undivided_profits_credit As String = Nothing

                    Dim id_project As Integer = project_id_array(4)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Same positional rule: row 0 is the debit-side account and row 1 the
                            ' credit-side account, read from this project's column.
                            project_undivided_profits_debit = .Rows(0)("project5_idgl4") & ""
                            project_undivided_profits_credit = .Rows(1)("project5_idgl4") & ""
                        End If
                    End With

                    'Add yearly diff
                    With dsProject5.Tables(0)
                        If .Rows.Count > 0 Then

                            For i As Integer = 0 To .Rows.Count - 1

                                Dim idgl4 As String = .Rows(i)("idgl4")

                                Dim debit As Boolean = .Rows(i)("debit")

                                Dim debit_amount As Double = .Rows(i)("total_debit")
                                Dim credit_amount As Double = .Rows(i)("total_credit")

                                Dim net_amount As Double = 0

                                ' Same netting as for project 4, and only the two ids from the
                                ' project5_idgl4 column count.
                                If idgl4 = project_undivided_profits_debit Or idgl4 = project_undivided_profits_credit Then
                                    If debit Then
                                        net_amount = debit_amount - credit_amount
                                    Else
                                        net_amount = credit_amount - debit_amount
                                    End If
                                    total_amount_net = total_amount_net + net_amount
                                End If
                            Next

                        End If
                    End With

                    '-----------------------
                    'process current year
                    '-----------------------
                    Dim project_net_surplus As Decimal

                    ' For example, a stored surplus of 4,200,000 plus a net of -200,000 gives
                    ' 4,000,000, which becomes 4.000000.
                    project_net_surplus = ProjectNetSurplus(project_zero_based_index) + total_amount_net
                    project_net_surplus = Math.Round(CDbl(project_net_surplus) * 0.000001, 6, MidpointRounding.AwayFromZero)
                    Dim liabilities_row As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    ' Added under the fixed EQUITY group even when the amount is zero.
                    liabilities_row("gl1_name") = "EQUITY"
                    liabilities_row("gl3_name") = "UNDIVIDED PROFITS"
                    liabilities_row("total_amount") = project_net_surplus

                    Select Case column_position
                        Case 1
                            liabilities_row("project1") = project_net_surplus
                        Case 2
                            liabilities_row("project2") = project_net_surplus
                        Case 3
                            liabilities_row("project3") = project_net_surplus
                        Case 4
                            liabilities_row("project4") = project_net_surplus
                        Case 5
                            liabilities_row("project5") = project_net_surplus
                        Case 6
                            liabilities_row("project6") = project_net_surplus
                        Case 7
                            liabilities_row("project7") = project_net_surplus
                        Case 8
                            liabilities_row("project8") = project_net_surplus
                        Case 9
                            liabilities_row("project9") = project_net_surplus
                        Case 10
                            liabilities_row("project10") = project_net_surplus
                    End Select

                    liabilities_row("total_amount") = project_net_surplus

                    ' Appended after project 5's account rows, and it feeds the same four totals
                    ' as the project 4 undivided profits row.
                    myDataSetProcessed.BalanceSheet.Rows.Add(liabilities_row)
                    Liabilities_Equity(project_zero_based_index) = Liabilities_Equity(project_zero_based_index) + project_net_surplus
                    Total_Liabilities_Equity = Total_Liabilities_Equity + project_net_surplus

                    Equity(project_zero_based_index) = Equity(project_zero_based_index) + project_net_surplus
                    Total_Equity = Total_Equity + project_net_surplus

                End If

            End With

        Catch myEx As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData_Project4_Last, but for slot 4 and the project5_idgl4 column.
    ''' </summary>
    Private Sub ProcessData_Project5_Last()
        Try
            ' Slot 4 of Equity_Last and ProjectNetSurplus_Last.
            Dim project_zero_based_index As Integer = 4

            ' Also reset here, so after both previous-year calls only this project's figure
            ' remains in this field.
            Liabilities_Equity_Previous = 0
            ' Only project 5's equity slot is zeroed, and the previous-year grand totals carry on
            ' from earlier calls.
            Equity_Last(project_zero_based_index) = 0

            ' Previous-year dataset for project 5, with the same columns as dsProject5.
            With dsProject5_Last.Tables(0)

                If .Rows.Count > 0 Then

                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(i)("idgl4")

                        Dim debit As Boolean = .Rows(i)("debit")
                        Dim total_debit As Double = .Rows(i)("total_debit")
                        Dim total_credit As Double = .Rows(i)("total_credit")

                        Dim total_amount As Double = 0

                        If debit Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Same six-decimal rounding as in the other three methods.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                        If total_amount <> 0 Then

                            Dim gl3_name As String = ""

                            Dim dr2() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                            If dr2.Count > 0 Then

                                Dim myNewRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow

                                Dim gl1_name As String = dr2(0)("gl1_name")

                                myNewRow("gl1_name") = dr2(0)("gl1_name")
                                myNewRow("gl3_name") = dr2(0)("consolidated_title")
                                ' Only total_amount_last is set, as in the project 4 previous-year
                                ' method.
                                myNewRow("total_amount_last") = total_amount

                                myDataSetProcessed.BalanceSheet.Rows.Add(myNewRow)

                                If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    ' Adds both to the field reset at the top of this method and
                                    ' to the running grand total.
                                    Liabilities_Equity_Previous += total_amount
                                    Total_Liabilities_Equity_Last += total_amount
                                End If

                                If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                    Equity_Last(project_zero_based_index) = Equity_Last(project_zero_based_index) + total_amount
                                    Total_Equity_Last = Total_Equity_Last + total_amount
                                End If
                            End If

                        End If

                    Next

                    '----------------------------------------------------------------------------------
                    'ADD NET SURPLUS
                    '----------------------------------------------------------------------------------
                    Dim total_amount_net As Double = 0

                    Dim project_undivided_profits_debit As String = Nothing
                    Dim project_undivided_profits_credit As String = Nothing

                    Dim id_project As Integer = project_id_array(4)

                    With dtUndividedProfits
                        If .Rows.Count > 0 Then
                            ' Same positional two-row read, from the project5_idgl4 column for
                            ' both years.
                            project_undivided_profits_debit = .Rows(0)("project5_idgl4") & ""
                            project_undivided_profits_credit = .Rows(1)("project5_idgl4") & ""
                        End If
                    End With

                    'Add yearly diff
                    With dsProject5_Last.Tables(0)
                        If .Rows.Count > 0 Then

                            For i As Integer = 0 To .Rows.Count - 1

                                Dim idgl4 As String = .Rows(i)("idgl4")

                                Dim debit As Boolean = .Rows(i)("debit")

                                Dim debit_amount As Double = .Rows(i)("total_debit")
                                Dim credit_amount As Double = .Rows(i)("total_credit")

                                Dim net_amount As Double = 0

                                ' Full-unit, unrounded sum, as in the other three methods.
                                If idgl4 = project_undivided_profits_debit Or idgl4 = project_undivided_profits_credit Then
                                    If debit Then
                                        net_amount = debit_amount - credit_amount
                                    Else
                                        net_amount = credit_amount - debit_amount
                                    End If
                                    total_amount_net = total_amount_net + net_amount
                                End If
                            Next

                        End If
                    End With

                    Dim project_net_surplus As Decimal

                    ' For example, a stored 900,000 plus 100,000 from the two accounts gives
                    ' 1,000,000, which becomes 1.000000.
                    project_net_surplus = ProjectNetSurplus_Last(project_zero_based_index) + total_amount_net
                    project_net_surplus = Math.Round(CDbl(project_net_surplus) * 0.000001, 6, MidpointRounding.AwayFromZero)

                    Dim liabilities_row As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                    liabilities_row("gl1_name") = "EQUITY"
                    liabilities_row("gl3_name") = "UNDIVIDED PROFITS"
                    ' Only total_amount_last is filled, so this row has no project column, like
                    ' the account rows above.
                    liabilities_row("total_amount_last") = project_net_surplus
                    myDataSetProcessed.BalanceSheet.Rows.Add(liabilities_row)
                    ' After this, Liabilities_Equity_Previous holds project 5's full previous-year
                    ' liabilities plus equity until the next previous-year call resets it.
                    Liabilities_Equity_Previous = Liabilities_Equity_Previous + project_net_surplus
                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + project_net_surplus

                    Equity_Last(project_zero_based_index) = Equity_Last(project_zero_based_index) + project_net_surplus
                    Total_Equity_Last = Total_Equity_Last + project_net_surplus

                End If

            End With

        Catch myEx As Exception
            ' Rethrows with the original stack trace, as in the other three methods.
            Throw
        End Try
    End Sub

End Class
