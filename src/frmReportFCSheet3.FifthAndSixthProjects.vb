' Builds balance-sheet rows for the fifth and sixth projects in myDataSetProcessed.BalanceSheet:
' current-period rows for both projects, and comparison-period rows for the fifth. Each method
' reads one project's ledger table of summed debits and credits per idgl4 account. It turns each
' account into a signed balance scaled by one millionth, looks up its group and title in
' dtConsolidated_Detail, and adds one row per non-zero account. A second pass over the same table
' sums the two undivided-profit accounts named in dtUndividedProfits, adds that sum to the
' project's net surplus, and appends one EQUITY / UNDIVIDED PROFITS row. Each method sets its own
' per-project slot and only adds to the form-wide Total_ fields, so those totals build up across
' calls; column_position decides whether amounts land in the main or the "other" columns.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Data.SqlClient


Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the current-period figures for the fifth project. column_position is the report column
    ''' (1 to 10) where the project is shown, and it is separate from array slot 4, which this
    ''' method always uses for the fifth project.
    ''' </summary>
    Private Sub ProcessData_Project5(ByVal column_position As Integer)
        Try

            ' Only this project's own slots are zeroed, so calling the method again rebuilds them.
            ' The Total_ fields further down are only ever added to here.
            Liabilities_Equity(4) = 0
            Equity(4) = 0

            ' Each row holds one idgl4 account with its debit flag and its summed debits and
            ' credits.
            Dim dt As DataTable = dsProject5.Tables(0)    ' get Project5 Value
            ' With an empty table, nothing is added, not even the undivided-profits row, and both
            ' slots stay at zero.
            If dt.Rows.Count > 0 Then
                Dim i As Integer
                Dim idgl4 As String
                Dim debit As Boolean  '   true = debit / false = credit
                Dim amount As Double
                Dim total_debit As Double
                Dim total_credit As Double
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i).Item("idgl4")
                    ' The debit flag gives the account's normal side, so the balance comes out
                    ' positive when the account sits on that side and negative when it is
                    ' overdrawn against it.
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")
                    amount = 0
                    If debit = True Then        '   debit balance
                        amount = total_debit - total_credit
                    Else        '   credit balance
                        amount = total_credit - total_debit
                    End If
                    ' Scales the balance to millions and keeps 6 places. For a debit account with
                    ' 2,500,000 in debits and 1,000,000 in credits, the balance is 1,500,000,
                    ' which becomes 1.5.
                    amount = amount * 0.000001
                    amount = Math.Round(amount, 6, MidpointRounding.AwayFromZero)
                    ' A balance below half a unit rounds to 0, and the account gets no row. For
                    ' example, 0.4 becomes 0.0000004, which rounds to 0 at 6 places.
                    If amount <> 0 Then
                        Dim gl1_name As String = ""
                        ' Maps the account to its top-level group (gl1_name) and its report title,
                        ' using only the first match. An account with no match is left out of the
                        ' rows and out of every total.
                        Dim tmpRows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If tmpRows.Count > 0 Then
                            Dim myRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                            gl1_name = tmpRows(0).Item("gl1_name")
                            myRow.Item("gl1_name") = tmpRows(0).Item("gl1_name")
                            myRow.Item("gl3_name") = tmpRows(0).Item("consolidated_title")
                            ' Positions 6 to 10 fill other_total_amount and positions 1 to 5 fill
                            ' total_amount, so the two halves of the report are totalled in
                            ' separate columns.
                            If column_position > 5 Then
                                myRow.Item("other_total_amount") = amount
                            Else
                                myRow.Item("total_amount") = amount
                            End If
                            ' Also puts the amount in the project's own column. A position outside
                            ' 1 to 10 sets no project column, but the total column above is still
                            ' set.
                            Select Case column_position
                                Case 1
                                    myRow.Item("project1") = amount
                                Case 2
                                    myRow.Item("project2") = amount
                                Case 3
                                    myRow.Item("project3") = amount
                                Case 4
                                    myRow.Item("project4") = amount
                                Case 5
                                    myRow.Item("project5") = amount
                                Case 6
                                    myRow.Item("project6") = amount
                                Case 7
                                    myRow.Item("project7") = amount
                                Case 8
                                    myRow.Item("project8") = amount
                                Case 9
                                    myRow.Item("project9") = amount
                                Case 10
                                    myRow.Item("project10") = amount
                            End Select
                            ' The row is added before the group checks, so every mapped non-zero
                            ' account appears even when it belongs to none of the groups below.
                            myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                            ' Rows in LIABILITIES, EQUITY and FUND CONTRIBUTIONS count toward
                            ' liabilities plus equity. Rows in other groups get their own line but
                            ' add to no total here.
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity(4) = Liabilities_Equity(4) + amount
                                If column_position > 5 Then
                                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + amount
                                Else
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                End If
                            End If
                            ' EQUITY and FUND CONTRIBUTIONS count again toward equity alone. An
                            ' EQUITY row of 2.0 therefore adds 2.0 to both Liabilities_Equity(4)
                            ' and Equity(4).
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity(4) = Equity(4) + amount
                                If column_position > 5 Then
                                    Total_Equity_Other = Total_Equity_Other + amount
                                Else
                                    Total_Equity = Total_Equity + amount
                                End If
                            End If
                        End If
                    End If
                Next
                '   ADD UNDIVIDED PROFITS IN EQUITY
                Dim previous_global_surplus As Double = 0
                ' These hold the two ledger accounts whose balances form the surplus carried into
                ' this project's equity.
                Dim idgl4_global_surplus_equity As String = Nothing
                Dim idgl4_global_surplus_liab As String = Nothing
                Dim project_id As Integer = project_id_array(4)
                Dim dt3 As DataTable = dtUndividedProfits
                ' Row 0 of dtUndividedProfits names the equity-side account and row 1 the
                ' liability-side account, each in the project5_idgl4 column for this project.
                If dt3.Rows.Count > 0 Then
                    '   calculating previous global surplus
                    idgl4_global_surplus_equity = dt3.Rows(0).Item("project5_idgl4") & ""
                    idgl4_global_surplus_liab = dt3.Rows(1).Item("project5_idgl4") & ""
                End If
                dt3 = Nothing

                '   calculating previous global surplus
                Dim dt2 As DataTable = dsProject5.Tables(0)    ' get Project5 Value
                If dt2.Rows.Count > 0 Then
                    Dim i2 As Integer
                    Dim idgl4_2 As String
                    Dim debit2 As Boolean  '   true = debit / false = credit
                    Dim amount2 As Double
                    Dim total_debit2 As Double
                    Dim total_credit2 As Double
                    For i2 = 0 To dt2.Rows.Count - 1
                        idgl4_2 = dt2.Rows(i2).Item("idgl4")
                        debit2 = dt2.Rows(i2).Item("debit")
                        total_debit2 = dt2.Rows(i2).Item("total_debit")
                        total_credit2 = dt2.Rows(i2).Item("total_credit")
                        amount2 = 0
                        ' Matching rows are summed without scaling or rounding, and without the
                        ' dtConsolidated_Detail lookup, so they count here even when they got no
                        ' row of their own above.
                        If idgl4_2 = idgl4_global_surplus_equity Or idgl4_2 = idgl4_global_surplus_liab Then
                            If debit2 = True Then        '   debit balance
                                amount2 = total_debit2 - total_credit2
                            Else        '   credit balance
                                amount2 = total_credit2 - total_debit2
                            End If
                            ' For example, an equity-side credit balance of 1,000,000 and a
                            ' liability-side credit balance of 250,000 give a carried surplus of
                            ' 1,250,000.
                            previous_global_surplus = previous_global_surplus + amount2
                        End If
                    Next
                End If
                dt2 = Nothing

                ' Declared as Decimal, so the Double sum and ProjectNetSurplus(4) are converted to
                ' Decimal before rounding.
                Dim current_surplus As Decimal = 0
                current_surplus = ProjectNetSurplus(4) + previous_global_surplus
                ' The sum is scaled once, after adding. A net surplus of 3,000,000 plus a carried
                ' 1,250,000 gives 4,250,000, shown as 4.25.
                current_surplus = Math.Round(current_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)
                ' This row is added whenever the project table has rows, even when the surplus
                ' rounds to zero. Account rows, by contrast, are skipped at zero.
                Dim myRow_current_surplus As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                '   insert SURPLUS/DEFICIT OF CURRENT PERIOD INTO EQUITY
                myRow_current_surplus.Item("gl1_name") = "EQUITY"
                myRow_current_surplus.Item("gl3_name") = "UNDIVIDED PROFITS"
                ' The surplus follows the same column rule as the account rows, so it lands beside
                ' them in the report.
                If column_position > 5 Then
                    myRow_current_surplus.Item("other_total_amount") = current_surplus
                Else
                    myRow_current_surplus.Item("total_amount") = current_surplus
                End If

                Select Case column_position
                    Case 1
                        myRow_current_surplus.Item("project1") = current_surplus
                    Case 2
                        myRow_current_surplus.Item("project2") = current_surplus
                    Case 3
                        myRow_current_surplus.Item("project3") = current_surplus
                    Case 4
                        myRow_current_surplus.Item("project4") = current_surplus
                    Case 5
                        myRow_current_surplus.Item("project5") = current_surplus
                    Case 6
                        myRow_current_surplus.Item("project6") = current_surplus
                    Case 7
                        myRow_current_surplus.Item("project7") = current_surplus
                    Case 8
                        myRow_current_surplus.Item("project8") = current_surplus
                    Case 9
                        myRow_current_surplus.Item("project9") = current_surplus
                    Case 10
                        myRow_current_surplus.Item("project10") = current_surplus
                End Select

                myDataSetProcessed.BalanceSheet.Rows.Add(myRow_current_surplus)

                ' The surplus counts toward both liabilities plus equity and equity, with no group
                ' check, because its row is always labelled EQUITY.
                If column_position > 5 Then
                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + current_surplus
                    Total_Equity_Other = Total_Equity_Other + current_surplus
                Else
                    Total_Liabilities_Equity = Total_Liabilities_Equity + current_surplus
                    Total_Equity = Total_Equity + current_surplus
                End If

                ' The per-project slots now hold the group sums from the first loop plus the
                ' surplus.
                Liabilities_Equity(4) = Liabilities_Equity(4) + current_surplus
                Equity(4) = Equity(4) + current_surplus
            End If
            ' An exception goes on to RefreshReport, which shows it and renders no report.
            dt = Nothing
        Catch myerror As Exception
            ' Throw with no argument passes the same exception on and keeps its original stack
            ' trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the fifth-project processing on dsProject5_Last for the comparison period. It writes
    ''' only the _last total columns, and no project-number column, and it keeps its results in
    ''' Liabilities_Equity_Previous and Equity_Last(4).
    ''' </summary>
    Private Sub ProcessData_Project5_Last(ByVal column_position As Integer)
        Try
            ' Liabilities_Equity_Previous is one value rather than a per-project slot, so after
            ' this method it holds only the fifth project's comparison figure.
            Liabilities_Equity_Previous = 0
            Equity_Last(4) = 0

            Dim dt As DataTable = dsProject5_Last.Tables(0)    ' get Project5 Value
            ' An empty comparison table leaves both values at zero and adds no rows.
            If dt.Rows.Count > 0 Then
                Dim i As Integer
                Dim idgl4 As String
                Dim debit As Boolean  '   true = debit / false = credit
                Dim amount As Double
                Dim total_debit As Double
                Dim total_credit As Double
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i).Item("idgl4")
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")
                    amount = 0
                    If debit = True Then        '   debit balance
                        amount = total_debit - total_credit
                    Else        '   credit balance
                        amount = total_credit - total_debit
                    End If
                    ' Uses the same scaling as the current period so the two columns line up. For
                    ' example, 750,000 becomes 0.75.
                    amount = amount * 0.000001
                    amount = Math.Round(amount, 6, MidpointRounding.AwayFromZero)
                    If amount <> 0 Then
                        Dim gl1_name As String = ""
                        ' The same dtConsolidated_Detail mapping is used as for the current
                        ' period, so an account keeps its group and title in both columns.
                        Dim tmpRows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If tmpRows.Count > 0 Then
                            Dim myRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                            gl1_name = tmpRows(0).Item("gl1_name")
                            myRow.Item("gl1_name") = tmpRows(0).Item("gl1_name")
                            myRow.Item("gl3_name") = tmpRows(0).Item("consolidated_title")
                            ' Comparison amounts go to total_amount_last or
                            ' other_total_amount_last by the same split at 5. The project columns
                            ' are not set here.
                            If column_position > 5 Then
                                myRow.Item("other_total_amount_last") = amount
                            Else
                                myRow.Item("total_amount_last") = amount
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                            ' The group rules match the current period and feed the _Last running
                            ' totals.
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity_Previous = Liabilities_Equity_Previous + amount
                                If column_position > 5 Then
                                    Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + amount
                                Else
                                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + amount
                                End If
                            End If
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity_Last(4) = Equity_Last(4) + amount
                                If column_position > 5 Then
                                    Total_Equity_Last_Other = Total_Equity_Last_Other + amount
                                Else
                                    Total_Equity_Last = Total_Equity_Last + amount
                                End If
                            End If
                        End If
                    End If
                Next
                '   ADD UNDIVIDED PROFITS IN EQUITY
                Dim previous_global_surplus As Double = 0
                Dim idgl4_global_surplus_equity As String = Nothing
                Dim idgl4_global_surplus_liab As String = Nothing
                Dim project_id As Integer = project_id_array(4)
                ' Reads the same dtUndividedProfits rows as the current period, so the same two
                ' accounts are looked up in the earlier ledger.
                Dim dt3 As DataTable = dtUndividedProfits
                If dt3.Rows.Count > 0 Then
                    '   calculating previous global surplus
                    idgl4_global_surplus_equity = dt3.Rows(0).Item("project5_idgl4") & ""
                    idgl4_global_surplus_liab = dt3.Rows(1).Item("project5_idgl4") & ""
                End If
                dt3 = Nothing

                '   calculating previous global surplus
                Dim dt2 As DataTable = dsProject5_Last.Tables(0)    ' get Project5 Value
                If dt2.Rows.Count > 0 Then
                    Dim i2 As Integer
                    Dim idgl4_2 As String
                    Dim debit2 As Boolean  '   true = debit / false = credit
                    Dim amount2 As Double
                    Dim total_debit2 As Double
                    Dim total_credit2 As Double
                    For i2 = 0 To dt2.Rows.Count - 1
                        idgl4_2 = dt2.Rows(i2).Item("idgl4")
                        debit2 = dt2.Rows(i2).Item("debit")
                        total_debit2 = dt2.Rows(i2).Item("total_debit")
                        total_credit2 = dt2.Rows(i2).Item("total_credit")
                        amount2 = 0
                        ' As in the current period, these balances stay unscaled until they are
                        ' added to the net surplus.
                        If idgl4_2 = idgl4_global_surplus_equity Or idgl4_2 = idgl4_global_surplus_liab Then
                            If debit2 = True Then        '   debit balance
                                amount2 = total_debit2 - total_credit2
                            Else        '   credit balance
                                amount2 = total_credit2 - total_debit2
                            End If
                            previous_global_surplus = previous_global_surplus + amount2
                        End If
                    Next
                End If
                dt2 = Nothing

                Dim current_surplus As Decimal = 0
                ' Combines the comparison-period net surplus, ProjectNetSurplus_Last(4), with the
                ' earlier ledger's carried surplus, then scales and rounds the total to 6 places.
                current_surplus = ProjectNetSurplus_Last(4) + previous_global_surplus
                current_surplus = Math.Round(current_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)
                ' This row only fills a _last total column, so in the report it adds to the
                ' comparison totals and not to a project column.
                Dim myRow_current_surplus As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                '   insert SURPLUS/DEFICIT OF CURRENT PERIOD INTO EQUITY
                myRow_current_surplus.Item("gl1_name") = "EQUITY"
                myRow_current_surplus.Item("gl3_name") = "UNDIVIDED PROFITS"
                If column_position > 5 Then
                    myRow_current_surplus.Item("other_total_amount_last") = current_surplus
                Else
                    myRow_current_surplus.Item("total_amount_last") = current_surplus
                End If

                myDataSetProcessed.BalanceSheet.Rows.Add(myRow_current_surplus)

                ' Positions above 5 add to the _Last_Other totals. All other positions, including
                ' any outside 1 to 10, add to the main _Last totals.
                If column_position > 5 Then
                    Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + current_surplus
                    Total_Equity_Last_Other = Total_Equity_Last_Other + current_surplus
                Else
                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + current_surplus
                    Total_Equity_Last = Total_Equity_Last + current_surplus
                End If

                ' The comparison figures now include the surplus, in the same way as the
                ' current-period slots.
                Liabilities_Equity_Previous = Liabilities_Equity_Previous + current_surplus
                Equity_Last(4) = Equity_Last(4) + current_surplus
            End If
            ' An exception goes on to RefreshReport, which shows it and renders no report.
            dt = Nothing
        Catch myerror As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sixth-project counterpart of ProcessData_Project5. It reads dsProject6, uses slot 5 of the
    ''' per-project arrays, and takes its surplus accounts from the project6_idgl4 column.
    ''' </summary>
    Private Sub ProcessData_Project6(ByVal column_position As Integer)
        Try

            ' Slot 5 belongs to the sixth project, so the fifth project's slot 4 is left as it
            ' was.
            Liabilities_Equity(5) = 0
            Equity(5) = 0

            ' The sixth project's ledger rows have the same layout: idgl4, debit, total_debit and
            ' total_credit.
            Dim dt As DataTable = dsProject6.Tables(0)    ' get Project6 Value
            If dt.Rows.Count > 0 Then
                Dim i As Integer
                Dim idgl4 As String
                Dim debit As Boolean  '   true = debit / false = credit
                Dim amount As Double
                Dim total_debit As Double
                Dim total_credit As Double
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i).Item("idgl4")
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")
                    amount = 0
                    If debit = True Then        '   debit balance
                        amount = total_debit - total_credit
                    Else        '   credit balance
                        amount = total_credit - total_debit
                    End If
                    ' For a credit account with 400,000 in debits and 900,000 in credits, the
                    ' balance is 500,000, which becomes 0.5.
                    amount = amount * 0.000001
                    amount = Math.Round(amount, 6, MidpointRounding.AwayFromZero)
                    If amount <> 0 Then
                        Dim gl1_name As String = ""
                        ' An account of this project that is not in dtConsolidated_Detail is
                        ' dropped, just as it is for the fifth project.
                        Dim tmpRows() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If tmpRows.Count > 0 Then
                            Dim myRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                            gl1_name = tmpRows(0).Item("gl1_name")
                            myRow.Item("gl1_name") = tmpRows(0).Item("gl1_name")
                            myRow.Item("gl3_name") = tmpRows(0).Item("consolidated_title")
                            ' If the sixth project is placed at column 6, its amounts fill
                            ' other_total_amount and project6.
                            If column_position > 5 Then
                                myRow.Item("other_total_amount") = amount
                            Else
                                myRow.Item("total_amount") = amount
                            End If
                            Select Case column_position
                                Case 1
                                    myRow.Item("project1") = amount
                                Case 2
                                    myRow.Item("project2") = amount
                                Case 3
                                    myRow.Item("project3") = amount
                                Case 4
                                    myRow.Item("project4") = amount
                                Case 5
                                    myRow.Item("project5") = amount
                                Case 6
                                    myRow.Item("project6") = amount
                                Case 7
                                    myRow.Item("project7") = amount
                                Case 8
                                    myRow.Item("project8") = amount
                                Case 9
                                    myRow.Item("project9") = amount
                                Case 10
                                    myRow.Item("project10") = amount
                            End Select
                            myDataSetProcessed.BalanceSheet.Rows.Add(myRow)
                            ' Because the running totals are shared, the fifth and sixth projects
                            ' in the same half of the report add into the same Total_ fields.
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity(5) = Liabilities_Equity(5) + amount
                                If column_position > 5 Then
                                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + amount
                                Else
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                End If
                            End If
                            ' Equity(5) receives only equity and fund-contribution balances, so it
                            ' is always part of what Liabilities_Equity(5) receives.
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity(5) = Equity(5) + amount
                                If column_position > 5 Then
                                    Total_Equity_Other = Total_Equity_Other + amount
                                Else
                                    Total_Equity = Total_Equity + amount
                                End If
                            End If
                        End If
                    End If
                Next
                '   ADD UNDIVIDED PROFITS IN EQUITY
                Dim previous_global_surplus As Double = 0
                Dim idgl4_global_surplus_equity As String = Nothing
                Dim idgl4_global_surplus_liab As String = Nothing
                Dim project_id As Integer = project_id_array(5)
                Dim dt3 As DataTable = dtUndividedProfits
                ' Uses the project6_idgl4 column, so each project can name its own pair of surplus
                ' accounts in the same two rows.
                If dt3.Rows.Count > 0 Then
                    '   calculating previous global surplus
                    idgl4_global_surplus_equity = dt3.Rows(0).Item("project6_idgl4") & ""
                    idgl4_global_surplus_liab = dt3.Rows(1).Item("project6_idgl4") & ""
                End If
                dt3 = Nothing

                '   calculating previous global surplus
                Dim dt2 As DataTable = dsProject6.Tables(0)    ' get Project6 Value
                If dt2.Rows.Count > 0 Then
                    Dim i2 As Integer
                    Dim idgl4_2 As String
                    Dim debit2 As Boolean  '   true = debit / false = credit
                    Dim amount2 As Double
                    Dim total_debit2 As Double
                    Dim total_credit2 As Double
                    For i2 = 0 To dt2.Rows.Count - 1
                        idgl4_2 = dt2.Rows(i2).Item("idgl4")
                        debit2 = dt2.Rows(i2).Item("debit")
                        total_debit2 = dt2.Rows(i2).Item("total_debit")
                        total_credit2 = dt2.Rows(i2).Item("total_credit")
                        amount2 = 0
                        ' Any row whose idgl4 matches either account name is included, and an
                        ' account listed twice in the table is added once for each row.
                        If idgl4_2 = idgl4_global_surplus_equity Or idgl4_2 = idgl4_global_surplus_liab Then
                            If debit2 = True Then        '   debit balance
                                amount2 = total_debit2 - total_credit2
                            Else        '   credit balance
                                amount2 = total_credit2 - total_debit2
                            End If
                            previous_global_surplus = previous_global_surplus + amount2
                        End If
                    Next
                End If
                dt2 = Nothing

                Dim current_surplus As Decimal = 0
                ' ProjectNetSurplus(5) must be in unscaled ledger units, because it is added to
                ' the unscaled carried surplus before scaling.
                current_surplus = ProjectNetSurplus(5) + previous_global_surplus
                current_surplus = Math.Round(current_surplus * 0.000001, 6, MidpointRounding.AwayFromZero)
                ' The sixth project's surplus gets its own EQUITY / UNDIVIDED PROFITS row,
                ' separate from the fifth project's row.
                Dim myRow_current_surplus As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                '   insert SURPLUS/DEFICIT OF CURRENT PERIOD INTO EQUITY
                myRow_current_surplus.Item("gl1_name") = "EQUITY"
                myRow_current_surplus.Item("gl3_name") = "UNDIVIDED PROFITS"
                If column_position > 5 Then
                    myRow_current_surplus.Item("other_total_amount") = current_surplus
                Else
                    myRow_current_surplus.Item("total_amount") = current_surplus
                End If

                ' With column_position 7, for example, the surplus goes to other_total_amount and
                ' project7.
                Select Case column_position
                    Case 1
                        myRow_current_surplus.Item("project1") = current_surplus
                    Case 2
                        myRow_current_surplus.Item("project2") = current_surplus
                    Case 3
                        myRow_current_surplus.Item("project3") = current_surplus
                    Case 4
                        myRow_current_surplus.Item("project4") = current_surplus
                    Case 5
                        myRow_current_surplus.Item("project5") = current_surplus
                    Case 6
                        myRow_current_surplus.Item("project6") = current_surplus
                    Case 7
                        myRow_current_surplus.Item("project7") = current_surplus
                    Case 8
                        myRow_current_surplus.Item("project8") = current_surplus
                    Case 9
                        myRow_current_surplus.Item("project9") = current_surplus
                    Case 10
                        myRow_current_surplus.Item("project10") = current_surplus
                End Select

                myDataSetProcessed.BalanceSheet.Rows.Add(myRow_current_surplus)

                ' These are the same shared totals the account rows added to, so the sixth
                ' project's surplus is counted once in each.
                If column_position > 5 Then
                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + current_surplus
                    Total_Equity_Other = Total_Equity_Other + current_surplus
                Else
                    Total_Liabilities_Equity = Total_Liabilities_Equity + current_surplus
                    Total_Equity = Total_Equity + current_surplus
                End If

                ' Slot 5 now holds this project's full liabilities-plus-equity and equity figures.
                Liabilities_Equity(5) = Liabilities_Equity(5) + current_surplus
                Equity(5) = Equity(5) + current_surplus
            End If
            ' An exception goes on to RefreshReport, which shows it and renders no report.
            dt = Nothing
        Catch myerror As Exception
            ' The rethrow leaves the rows and totals already added in place.
            Throw
        End Try
    End Sub


End Class
