' Builds the balance-sheet rows for the second and third projects of a consolidated report, plus
' the prior-period figures for the second project. Each account's debit and credit totals become
' one signed amount, scaled by one millionth. Each method walks its project's account rows and
' looks up each account's heading and title in dtConsolidated_Detail. It then adds one row per
' account to myDataSetProcessed.BalanceSheet, with the amount in the project column picked by
' column_position and in either the main or the other total column. A second pass sums the two
' accounts named in dtUndividedProfits, adds the project's net surplus and appends one UNDIVIDED
' PROFITS equity row. Amounts also go into per-project slots, which each method clears first, and
' into form-level Total_* running totals, which are only ever added to and so grow with every
' project processed.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form


#Region "Private Variables"

    ' variable accumulated totals
    '


#End Region

#Region "Procedures"

    ''' <summary>
    ''' Fills the current-period rows for the second project, which uses slot 1 of
    ''' Liabilities_Equity, Equity, ProjectNetSurplus and project_id_array. column_position 1 to 10
    ''' writes project1 to project10; any other value writes no project column but still fills a
    ''' total column. Values above 5 send amounts to other_total_amount and the *_Other totals, and
    ''' all others go to total_amount and the main totals. For example, 7 writes project7 and
    ''' other_total_amount.
    ''' </summary>
    Private Sub ProcessData_Project2(ByVal column_position As Integer)
        Try
            Dim row_row As DataRow

            ' Only this project's slots are cleared; the Total_* fields keep what earlier calls
            ' added, so each call adds this project into them once more.
            Liabilities_Equity(1) = 0D
            Equity(1) = 0D

            ' With no account rows nothing is written, not even the UNDIVIDED PROFITS row, and
            ' both slots stay at zero.
            If dsProject2.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In dsProject2.Tables(0).Rows
                    ' Each row must carry non-null idgl4, debit, total_debit and total_credit for
                    ' these conversions to succeed.
                    Dim idgl4 As String = row.Item("idgl4")
                    Dim debit As Boolean = row.Item("debit")
                    Dim total_debit As Double = row.Item("total_debit")
                    Dim total_credit As Double = row.Item("total_credit")
                    Dim amount As Double = 0D

                    ' debit marks a debit-normal account, so its balance is debit minus credit,
                    ' otherwise credit minus debit, keeping normal balances positive; a
                    ' credit-normal account with 300,000 credit and 50,000 debit gives 250,000.
                    If debit Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If

                    ' Scales to millionths and rounds to six places, so 250,000 becomes 0.25,
                    ' while a raw balance of 0.3 becomes 0.0000003, rounds to 0 and is skipped
                    ' below.
                    amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                    ' Zero-amount accounts produce no row and add nothing to any total.
                    If amount <> 0D Then
                        Dim gl_header As String = ""
                        ' Finds the account's heading and report title; an account with no match
                        ' is left out of the sheet and the totals, though the undivided profits
                        ' pass below can still count it.
                        Dim row_array() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If row_array.Count > 0 Then
                            row_row = myDataSetProcessed.BalanceSheet.NewRow

                            ' gl_header decides below which totals the amount joins; only the
                            ' first matching row is used.
                            gl_header = row_array(0).Item("gl1_name")

                            row_row.Item("gl1_name") = row_array(0).Item("gl1_name")
                            row_row.Item("gl3_name") = row_array(0).Item("consolidated_title")

                            Select Case column_position
                                Case 1
                                    row_row.Item("project1") = amount
                                Case 2
                                    row_row.Item("project2") = amount
                                Case 3
                                    row_row.Item("project3") = amount
                                Case 4
                                    row_row.Item("project4") = amount
                                Case 5
                                    row_row.Item("project5") = amount
                                Case 6
                                    row_row.Item("project6") = amount
                                Case 7
                                    row_row.Item("project7") = amount
                                Case 8
                                    row_row.Item("project8") = amount
                                Case 9
                                    row_row.Item("project9") = amount
                                Case 10
                                    row_row.Item("project10") = amount
                            End Select

                            If column_position > 5 Then
                                ' old orageos
                                row_row.Item("other_total_amount") = amount
                            Else
                                row_row.Item("total_amount") = amount
                            End If

                            ' Each account becomes its own BalanceSheet row carrying only this
                            ' project's column; rows are appended, not merged with rows of the
                            ' same title.
                            myDataSetProcessed.BalanceSheet.Rows.Add(row_row)

                            ' LIABILITIES, EQUITY and FUND CONTRIBUTIONS all count toward
                            ' liabilities-and-equity; a heading with any other text counts toward
                            ' neither figure.
                            If gl_header = "LIABILITIES" Or gl_header = "EQUITY" Or gl_header = "FUND CONTRIBUTIONS" Then

                                Liabilities_Equity(1) = Liabilities_Equity(1) + amount

                                If column_position > 5 Then
                                    ' old orageos
                                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + amount
                                Else
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                End If

                            End If

                            ' EQUITY and FUND CONTRIBUTIONS count toward equity too, so these
                            ' amounts join both the liabilities-and-equity and the equity figures.
                            If gl_header = "EQUITY" Or gl_header = "FUND CONTRIBUTIONS" Then
                                Equity(1) = Equity(1) + amount

                                If column_position > 5 Then
                                    ' old orageos
                                    Total_Equity_Other = Total_Equity_Other + amount
                                Else
                                    Total_Equity = Total_Equity + amount
                                End If

                            End If

                        End If
                    End If
                Next

                ' calculate result and add to undivided portfolio
                Dim result As Double = 0D
                '
                Dim project2_idgl4_0 As String = Nothing
                Dim project2_idgl4_1 As String = Nothing
                Dim project_id As Integer
                '
                project_id = project_id_array(1)
                '
                With dtUndividedProfits
                    ' Keys come from the first two rows of dtUndividedProfits; a non-empty table
                    ' must hold at least two rows since row 1 is read directly, and an empty one
                    ' leaves both keys as Nothing.
                    If .Rows.Count > 0 Then
                        project2_idgl4_0 = .Rows(0).Item("project2_idgl4") & ""
                        project2_idgl4_1 = .Rows(1).Item("project2_idgl4") & ""
                    End If
                End With
                '
                For Each row As DataRow In dsProject2.Tables(0).Rows
                    ' Second pass over the same rows: only the two keyed accounts are summed, with
                    ' the same sign rule but unscaled, unrounded and without the zero or lookup
                    ' filters, since scaling happens once on the final figure.
                    Dim idgl4 As String = row.Item("idgl4")
                    Dim debit As Boolean = row.Item("debit")
                    Dim total_debit As Double = row.Item("total_debit")
                    Dim total_credit As Double = row.Item("total_credit")
                    Dim amount As Double = 0D
                    '
                    If idgl4 = project2_idgl4_0 Or idgl4 = project2_idgl4_1 Then
                        If debit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If
                        '
                        result = result + amount
                    End If
                    '
                Next
                '
                Dim row_fund As DataRow

                Dim undivided_profits As Decimal = 0D

                ' Undivided profits is the project's net surplus plus the two keyed balances; a
                ' surplus of 1,200,000 and a combined 400,000 give 1,600,000, which the next line
                ' turns into 1.6.
                undivided_profits = ProjectNetSurplus(1) + result
                undivided_profits = Math.Round(undivided_profits * 0.000001, 6, MidpointRounding.AwayFromZero)


                ' This row is added whenever the project has account rows, even when the figure is
                ' zero, and is always filed under EQUITY.
                row_fund = myDataSetProcessed.BalanceSheet.NewRow

                row_fund.Item("gl1_name") = "EQUITY"
                row_fund.Item("gl3_name") = "UNDIVIDED PROFITS"

                ' Same column choice as for the account rows, so the figure lines up in the
                ' project's column.
                Select Case column_position
                    Case 1
                        row_fund.Item("project1") = undivided_profits
                    Case 2
                        row_fund.Item("project2") = undivided_profits
                    Case 3
                        row_fund.Item("project3") = undivided_profits
                    Case 4
                        row_fund.Item("project4") = undivided_profits
                    Case 5
                        row_fund.Item("project5") = undivided_profits
                    Case 6
                        row_fund.Item("project6") = undivided_profits
                    Case 7
                        row_fund.Item("project7") = undivided_profits
                    Case 8
                        row_fund.Item("project8") = undivided_profits
                    Case 9
                        row_fund.Item("project9") = undivided_profits
                    Case 10
                        row_fund.Item("project10") = undivided_profits

                End Select

                ' old orageos
                If column_position > 5 Then
                    row_fund.Item("other_total_amount") = undivided_profits
                Else
                    row_fund.Item("total_amount") = undivided_profits
                End If

                ' The figure joins both the liabilities-and-equity and the equity totals, matching
                ' how EQUITY account rows are counted above.
                myDataSetProcessed.BalanceSheet.Rows.Add(row_fund)

                ' old orageos
                If column_position > 5 Then
                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + undivided_profits
                    Total_Equity_Other = Total_Equity_Other + undivided_profits
                Else
                    Total_Liabilities_Equity = Total_Liabilities_Equity + undivided_profits
                    Total_Equity = Total_Equity + undivided_profits
                End If

                ' After this, slot 1 holds the project's full liabilities-and-equity and equity,
                ' undivided profits included.
                Liabilities_Equity(1) = Liabilities_Equity(1) + undivided_profits
                Equity(1) = Equity(1) + undivided_profits
            End If

        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills the prior-period figures for the second project from dsProject2_Last with the same
    ''' sign, scaling, lookup and heading rules as ProcessData_Project2. Amounts go only into
    ''' total_amount_last or other_total_amount_last, so column_position matters only for that split
    ''' at 5.
    ''' </summary>
    Private Sub ProcessData_Project2_Last(ByVal column_position As Integer)
        Try
            Dim row_row As DataRow
            Dim rowFound() As DataRow
            Dim row_fund As DataRow
            Dim project_id As Integer

            ' variable accumulated totals
            Liabilities_Equity_Previous = 0D ' liabilities and equity from previous period
            ' Equity_Last uses slot 1 like the current-period arrays, while
            ' Liabilities_Equity_Previous is a single value with no project slot, reset on every
            ' call to hold only this project's figure.
            Equity_Last(1) = 0D ' last year


            ' With no prior-period rows both stay zero and no undivided profits row is added.
            If dsProject2_Last.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In dsProject2_Last.Tables(0).Rows
                    Dim idgl4 As String = row.Item("idgl4")
                    Dim debit As Boolean = row.Item("debit")
                    Dim total_debit As Double = row.Item("total_debit")
                    Dim total_credit As Double = row.Item("total_credit")
                    Dim amount As Double = 0D

                    If debit Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If

                    amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)

                    If amount <> 0D Then
                        Dim gl_header As String = ""

                        ' Accounts missing from dtConsolidated_Detail are dropped, as in the
                        ' current period.
                        rowFound = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If rowFound.Count > 0 Then
                            row_row = myDataSetProcessed.BalanceSheet.NewRow

                            gl_header = rowFound(0).Item("gl1_name")

                            row_row.Item("gl1_name") = rowFound(0).Item("gl1_name")
                            row_row.Item("gl3_name") = rowFound(0).Item("consolidated_title")

                            ' Prior-period rows carry no per-project figure, only a _last total.
                            If column_position > 5 Then
                                ' old orageos
                                row_row.Item("other_total_amount_last") = amount
                            Else
                                row_row.Item("total_amount_last") = amount
                            End If

                            myDataSetProcessed.BalanceSheet.Rows.Add(row_row)

                            ' Same heading rule as the current period, feeding the prior-period
                            ' totals instead.
                            If gl_header = "LIABILITIES" Or gl_header = "EQUITY" Or gl_header = "FUND CONTRIBUTIONS" Then

                                Liabilities_Equity_Previous = Liabilities_Equity_Previous + amount

                                If column_position > 5 Then
                                    ' old orageos
                                    Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + amount
                                Else
                                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + amount
                                End If

                            End If

                            If gl_header = "EQUITY" Or gl_header = "FUND CONTRIBUTIONS" Then

                                Equity_Last(1) = Equity_Last(1) + amount

                                If column_position > 5 Then
                                    ' old orageos
                                    Total_Equity_Last_Other = Total_Equity_Last_Other + amount
                                Else
                                    Total_Equity_Last = Total_Equity_Last + amount
                                End If


                            End If

                        End If
                    End If
                Next

                ' calculate result and add to undivided portfolio
                Dim result As Double = 0D
                '
                Dim project2_idgl4_0 As String = Nothing
                Dim project2_idgl4_1 As String = Nothing
                '
                project_id = project_id_array(1)
                '
                With dtUndividedProfits
                    If .Rows.Count > 0 Then
                        ' Reads the same project2_idgl4 keys as the current period, so the same
                        ' two accounts make up undivided profits in both periods.
                        project2_idgl4_0 = .Rows(0).Item("project2_idgl4") & ""
                        project2_idgl4_1 = .Rows(1).Item("project2_idgl4") & ""
                    End If
                End With
                '
                For Each row As DataRow In dsProject2_Last.Tables(0).Rows
                    Dim idgl4 As String = row.Item("idgl4")
                    Dim debit As Boolean = row.Item("debit")
                    Dim total_debit As Double = row.Item("total_debit")
                    Dim total_credit As Double = row.Item("total_credit")
                    Dim amount As Double = 0D
                    '
                    If idgl4 = project2_idgl4_0 Or idgl4 = project2_idgl4_1 Then
                        If debit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If
                        '
                        result = result + amount
                    End If
                    '
                Next
                '
                Dim undivided_profits As Decimal = 0D

                ' Uses the prior-period surplus; 900,000 plus 100,000 from the two accounts gives
                ' 1,000,000, which becomes 1.0 after scaling.
                undivided_profits = ProjectNetSurplus_Last(1) + result
                undivided_profits = Math.Round(undivided_profits * 0.000001, 6, MidpointRounding.AwayFromZero)
                row_fund = myDataSetProcessed.BalanceSheet.NewRow

                row_fund.Item("gl1_name") = "EQUITY"
                row_fund.Item("gl3_name") = "UNDIVIDED PROFITS"

                ' Prior-period undivided profits also land only in a _last total column.
                If column_position > 5 Then
                    row_fund.Item("other_total_amount_last") = undivided_profits
                Else
                    row_fund.Item("total_amount_last") = undivided_profits
                End If
                myDataSetProcessed.BalanceSheet.Rows.Add(row_fund)

                ' old orageos
                If column_position > 5 Then
                    Total_Liabilities_Equity_Last_Other = Total_Liabilities_Equity_Last_Other + undivided_profits
                    Total_Equity_Last_Other = Total_Equity_Last_Other + undivided_profits
                Else
                    Total_Liabilities_Equity_Last = Total_Liabilities_Equity_Last + undivided_profits
                    Total_Equity_Last = Total_Equity_Last + undivided_profits
                End If

                ' Completes the prior-period liabilities-and-equity and equity for this project.
                Liabilities_Equity_Previous = Liabilities_Equity_Previous + undivided_profits
                Equity_Last(1) = Equity_Last(1) + undivided_profits
            End If
        Catch ex As Exception
            ' Rethrows unchanged so the caller receives the original exception and stack trace.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Fills the current-period rows for the third project like ProcessData_Project2, but from
    ''' dsProject3, with slot 2 of the per-project arrays and the project3_idgl4 keys. It adds into
    ''' the same Total_* running totals, so after both calls each total holds the two projects' sum
    ''' within its main or other group.
    ''' </summary>
    Private Sub ProcessData_Project3(ByVal column_position As Integer)
        Try
            Dim row_row As DataRow
            '
            Liabilities_Equity(2) = 0D
            ' Only slot 2 is cleared; slot 1 from the second project is kept.
            Equity(2) = 0D
            '
            If dsProject3.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In dsProject3.Tables(0).Rows
                    Dim idgl4 As String = row.Item("idgl4")
                    Dim debit As Boolean = row.Item("debit")
                    Dim total_debit As Double = row.Item("total_debit")
                    Dim total_credit As Double = row.Item("total_credit")
                    Dim amount As Double = 0D
                    '
                    If debit Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If
                    '
                    amount = Math.Round(amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                    '
                    If amount <> 0D Then
                        Dim gl_header As String = ""
                        ' Same lookup as the second project; unmatched accounts are left out of
                        ' the sheet and totals.
                        Dim row_array() As DataRow = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If row_array.Count > 0 Then
                            row_row = myDataSetProcessed.BalanceSheet.NewRow
                            '
                            gl_header = row_array(0).Item("gl1_name")
                            '
                            row_row.Item("gl1_name") = row_array(0).Item("gl1_name")
                            row_row.Item("gl3_name") = row_array(0).Item("consolidated_title")
                            '
                            Select Case column_position
                                Case 1
                                    row_row.Item("project1") = amount
                                Case 2
                                    row_row.Item("project2") = amount
                                Case 3
                                    row_row.Item("project3") = amount
                                Case 4
                                    row_row.Item("project4") = amount
                                Case 5
                                    row_row.Item("project5") = amount
                                Case 6
                                    row_row.Item("project6") = amount
                                Case 7
                                    row_row.Item("project7") = amount
                                Case 8
                                    row_row.Item("project8") = amount
                                Case 9
                                    row_row.Item("project9") = amount
                                Case 10
                                    row_row.Item("project10") = amount
                            End Select
                            '
                            If column_position > 5 Then
                                ' old orageos
                                row_row.Item("other_total_amount") = amount
                            Else
                                row_row.Item("total_amount") = amount
                            End If
                            '
                            myDataSetProcessed.BalanceSheet.Rows.Add(row_row)
                            '
                            If gl_header = "LIABILITIES" Or gl_header = "EQUITY" Or gl_header = "FUND CONTRIBUTIONS" Then

                                ' Adds to slot 2 only, keeping the third project's figure apart
                                ' from the second's.
                                Liabilities_Equity(2) = Liabilities_Equity(2) + amount

                                If column_position > 5 Then
                                    ' old orageos
                                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + amount
                                Else
                                    Total_Liabilities_Equity = Total_Liabilities_Equity + amount
                                End If

                            End If

                            If gl_header = "EQUITY" Or gl_header = "FUND CONTRIBUTIONS" Then

                                Equity(2) = Equity(2) + amount

                                If column_position > 5 Then
                                    ' old orageos
                                    Total_Equity_Other = Total_Equity_Other + amount
                                Else
                                    Total_Equity = Total_Equity + amount
                                End If

                            End If

                        End If
                    End If
                Next

                ' calculate result and add to undivided portfolio
                Dim result As Double = 0D
                '
                Dim project2_idgl4_0 As String = Nothing
                Dim project2_idgl4_1 As String = Nothing
                Dim project_id As Integer
                '
                project_id = project_id_array(2)
                '
                With dtUndividedProfits
                    If .Rows.Count > 0 Then
                        ' The variable names repeat the second project's, but these keys come from
                        ' the project3_idgl4 column.
                        project2_idgl4_0 = .Rows(0).Item("project3_idgl4") & ""
                        project2_idgl4_1 = .Rows(1).Item("project3_idgl4") & ""
                    End If
                End With
                '
                For Each row As DataRow In dsProject3.Tables(0).Rows
                    Dim idgl4 As String = row.Item("idgl4")
                    Dim debit As Boolean = row.Item("debit")
                    Dim total_debit As Double = row.Item("total_debit")
                    Dim total_credit As Double = row.Item("total_credit")
                    Dim amount As Double = 0D
                    '
                    If idgl4 = project2_idgl4_0 Or idgl4 = project2_idgl4_1 Then
                        If debit Then
                            amount = total_debit - total_credit
                        Else
                            amount = total_credit - total_debit
                        End If
                        '
                        result = result + amount
                    End If
                    '
                Next
                '
                Dim row_fund As DataRow
                '
                Dim undivided_profits As Decimal = 0D
                '
                undivided_profits = ProjectNetSurplus(2) + result
                ' Surplus plus keyed balances, scaled to millionths; 2,000,000 and -500,000 give
                ' 1,500,000, shown as 1.5.
                undivided_profits = Math.Round(undivided_profits * 0.000001, 6, MidpointRounding.AwayFromZero)
                '
                row_fund = myDataSetProcessed.BalanceSheet.NewRow
                '
                row_fund.Item("gl1_name") = "EQUITY"
                row_fund.Item("gl3_name") = "UNDIVIDED PROFITS"
                '
                ' old orageos
                If column_position > 5 Then
                    ' The total column is set before the project column here, unlike the second
                    ' project; the order does not change the row.
                    row_fund.Item("other_total_amount") = undivided_profits
                Else
                    row_fund.Item("total_amount") = undivided_profits
                End If
                '
                Select Case column_position
                    Case 1
                        row_fund.Item("project1") = undivided_profits
                    Case 2
                        row_fund.Item("project2") = undivided_profits
                    Case 3
                        row_fund.Item("project3") = undivided_profits
                    Case 4
                        row_fund.Item("project4") = undivided_profits
                    Case 5
                        row_fund.Item("project5") = undivided_profits
                    Case 6
                        row_fund.Item("project6") = undivided_profits
                    Case 7
                        row_fund.Item("project7") = undivided_profits
                    Case 8
                        row_fund.Item("project8") = undivided_profits
                    Case 9
                        row_fund.Item("project9") = undivided_profits
                    Case 10
                        row_fund.Item("project10") = undivided_profits
                End Select
                '
                myDataSetProcessed.BalanceSheet.Rows.Add(row_fund)
                '
                Liabilities_Equity(2) = Liabilities_Equity(2) + undivided_profits
                ' Slot 2 now includes undivided profits, as slot 1 does for the second project.
                Equity(2) = Equity(2) + undivided_profits


                ' old orageos
                If column_position > 5 Then
                    ' Other group when column_position is above 5, main group otherwise, as for
                    ' the account rows.
                    Total_Liabilities_Equity_Other = Total_Liabilities_Equity_Other + undivided_profits
                    Total_Equity_Other = Total_Equity_Other + undivided_profits
                Else
                    Total_Liabilities_Equity = Total_Liabilities_Equity + undivided_profits
                    Total_Equity = Total_Equity + undivided_profits
                End If
            End If

        Catch ex As Exception
            ' Rethrows unchanged so the caller receives the original exception and stack trace.
            Throw
        End Try
    End Sub

#End Region

End Class
