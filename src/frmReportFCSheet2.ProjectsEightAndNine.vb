' Builds the balance-sheet rows for projects eight and nine, for both the current and the previous
' period. Each method first walks its project's dataset and turns each account's debit and credit
' totals into a signed amount in millions. It looks the account's names up in
' dtConsolidated_Detail, appends a row to myDataSetProcessed.BalanceSheet, and adds the amount
' into per-project and grand liabilities and equity totals that the rest of the form shares. A
' second pass sums the raw balances of the two accounts named in dtUndividedProfits, adds the
' project's ProjectNetSurplus or ProjectNetSurplus_Last value, and appends one EQUITY / UNDIVIDED
' PROFITS row. Those net surplus arrays are only read here, so they must hold the project's values
' before these methods run.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportFCSheet2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Current period for project eight, which uses slot 7 of the zero-based per-project arrays.
    ''' Amounts go into total_amount and into the projectN column chosen by column_position.
    ''' Total_Liabilities_Equity and Total_Equity are only added to here, never reset, so zeroing
    ''' them is up to the caller.
    ''' </summary>
    Private Sub ProcessData_Project8(ByVal column_position As Integer)
        Try
            ' Only project eight's own slots are cleared, so running this method twice does not
            ' double them; the grand totals still accumulate.
            Liabilities_Equity(7) = 0
            Equity(7) = 0

            '****************************************
            '*************CONSOLIDATED****************
            '****************************************
            Dim dt As DataTable
            'CURRENT INFO
            dt = dsProject8.Tables(0)

            Dim i As Integer
            Dim idgl4 As String
            Dim debit As Boolean
            Dim total_debit As Double
            Dim total_credit As Double
            Dim amount As Double
            Dim rows() As DataRow
            Dim gl1_name As String
            Dim gl3_name As String
            Dim row As DataRow

            ' With an empty dataset nothing at all is added, not even the undivided profits row,
            ' and slot 7 stays at zero.
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i)("idgl4")
                    ' A null debit flag or total makes CBool or CDbl throw, and the Catch below
                    ' passes that exception on.
                    debit = CBool(dt.Rows(i)("debit"))
                    total_debit = CDbl(dt.Rows(i)("total_debit"))
                    total_credit = CDbl(dt.Rows(i)("total_credit"))

                    amount = 0
                    ' The sign follows the account's normal side: a debit account reports debits
                    ' minus credits and any other account reports credits minus debits, so a
                    ' normal balance comes out positive.
                    If debit = True Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If
                    ' Scales to millions, rounded to six decimals. A debit account with 3,750,000
                    ' debit and 1,250,000 credit gives 2,500,000, which becomes 2.5. A balance as
                    ' small as 0.4 rounds to 0 and the next line skips the account.
                    amount = Math.Round(amount * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)
                    If amount = 0 Then Continue For

                    gl1_name = ""
                    ' Accounts with no match in dtConsolidated_Detail add nothing to the sheet or
                    ' to any total, and only the first matching row supplies the names.
                    rows = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                    If rows.Count > 0 Then
                        row = myDataSetProcessed.BalanceSheet.NewRow

                        ' gl3_name is read from the gl1_name column, so the LIABILITIES and EQUITY
                        ' tests below go by the top-level group, while the row's own gl3_name
                        ' shows consolidated_title.
                        gl3_name = CStr(rows(0)("gl1_name"))

                        row("gl1_name") = rows(0)("gl1_name")
                        row("gl3_name") = rows(0)("consolidated_title")
                        ' total_amount equals the one projectN column set below. A column_position
                        ' outside 1 to 10 leaves every project column unset and fills only
                        ' total_amount.
                        row("total_amount") = amount

                        'project assignation
                        Select Case column_position
                            Case 1
                                row("project1") = amount
                            Case 2
                                row("project2") = amount
                            Case 3
                                row("project3") = amount
                            Case 4
                                row("project4") = amount
                            Case 5
                                row("project5") = amount
                            Case 6
                                row("project6") = amount
                            Case 7
                                row("project7") = amount
                            Case 8
                                row("project8") = amount
                            Case 9
                                row("project9") = amount
                            Case 10
                                row("project10") = amount
                        End Select

                        ' Each non-zero account becomes its own row; rows with the same names are
                        ' not merged here.
                        myDataSetProcessed.BalanceSheet.Rows.Add(row)

                        ' EQUITY and FUND CONTRIBUTIONS count toward both sums, and LIABILITIES
                        ' only toward Liabilities_Equity. Any other group is added to the sheet
                        ' but to neither sum. Example: a liability of 4.0 and equity of 1.5 give
                        ' Liabilities_Equity(7) = 5.5 and Equity(7) = 1.5.
                        If gl3_name = "LIABILITIES" Or gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity(7) += amount
                            Total_Liabilities_Equity += amount
                        End If
                        If gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Equity(7) += amount
                            Total_Equity += amount
                        End If
                    End If
                Next i
                '*************************************************************************
                'undivided profits (fetching value needed into table group3 for all projects - used in both codes v8 & v9)
                Dim undivided_profits As Double = 0
                Dim project8_idgl4 As String
                Dim project9_idgl4 As String

                Dim project_id As Integer
                project_id = project_id_array(7)


                '#############################################################################################
                'fetching names of columns in group4 linked with undivided profids in group3
                '#############################################################################################
                project8_idgl4 = Nothing
                project9_idgl4 = Nothing
                Dim dt_names_columns As DataTable
                dt_names_columns = dtUndividedProfits
                If dt_names_columns.Rows.Count > 0 Then
                    ' Rows 0 and 1 of dtUndividedProfits supply the two account ids, both read
                    ' from the project8_idgl4 column. Appending "" turns a null cell into an empty
                    ' string. Row 1 is read whenever any row exists, so a non-empty table must
                    ' have at least two rows.
                    project8_idgl4 = dt_names_columns.Rows(0)("project8_idgl4") & ""
                    project9_idgl4 = dt_names_columns.Rows(1)("project8_idgl4") & ""
                End If
                dt_names_columns = Nothing
                '#############################################################################################

                dt = dsProject8.Tables(0) 'CURRENT INFO
                ' This second pass reads the same current data but picks out only the two
                ' undivided-profit accounts. It sums their raw, unscaled balances without the zero
                ' skip, so that the sum can be added to ProjectNetSurplus(7) before scaling.
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        idgl4 = dt.Rows(i)("idgl4")
                        debit = CBool(dt.Rows(i)("debit"))
                        total_debit = CDbl(dt.Rows(i)("total_debit"))
                        total_credit = CDbl(dt.Rows(i)("total_credit"))

                        amount = 0

                        'project 8
                        If idgl4 = project8_idgl4 Or idgl4 = project9_idgl4 Then
                            If debit = True Then
                                amount = total_debit - total_credit
                            Else
                                amount = total_credit - total_debit
                            End If
                            undivided_profits += amount
                        End If
                    Next i 'net surplus
                End If

                Dim net_surplus As Decimal = 0
                ' Example: a ProjectNetSurplus(7) of 2,000,000 plus undivided balances of 300,000
                ' and 200,000 gives 2,500,000, which the next line scales to 2.5. Unlike the
                ' account rows, a zero result is still written.
                net_surplus = ProjectNetSurplus(7) + undivided_profits
                net_surplus = Math.Round(net_surplus * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)

                ' This added row is always labelled EQUITY, so its value goes into both the
                ' liabilities-and-equity totals and the equity totals below.
                row = myDataSetProcessed.BalanceSheet.NewRow
                row("gl1_name") = "EQUITY"
                row("gl3_name") = "UNDIVIDED PROFITS"
                row("total_amount") = net_surplus
                'project assignation
                Select Case column_position
                    Case 1
                        row("project1") = net_surplus
                    Case 2
                        row("project2") = net_surplus
                    Case 3
                        row("project3") = net_surplus
                    Case 4
                        row("project4") = net_surplus
                    Case 5
                        row("project5") = net_surplus
                    Case 6
                        row("project6") = net_surplus
                    Case 7
                        row("project7") = net_surplus
                    Case 8
                        row("project8") = net_surplus
                    Case 9
                        row("project9") = net_surplus
                    Case 10
                        row("project10") = net_surplus
                End Select

                row("total_amount") = net_surplus
                myDataSetProcessed.BalanceSheet.Rows.Add(row)
                Liabilities_Equity(7) += net_surplus
                Total_Liabilities_Equity += net_surplus
                Equity(7) += net_surplus
                Total_Equity += net_surplus
            End If

            dt = Nothing

        Catch ex As Exception
            ' Throw passes the exception to the caller with its original stack trace; rows already
            ' added to BalanceSheet stay there.
            Throw
        End Try
    End Sub

#Region "LAST INFO"
    ''' <summary>
    ''' Previous-period counterpart for project eight. It makes the same two passes over
    ''' dsProject8_Last, but fills only total_amount_last and never a projectN column. Its sums go
    ''' into Liabilities_Equity_Previous, Equity_Last(7) and the grand totals ending in _Last.
    ''' </summary>
    Private Sub ProcessData_Project8_Last()
        Try
            ' Liabilities_Equity_Previous is a single value rather than a per-project slot. It is
            ' zeroed here and again in ProcessData_Project9_Last, so it holds the sum from
            ' whichever of the two ran last.
            Liabilities_Equity_Previous = 0
            Equity_Last(7) = 0

            '****************************************
            '*************CONSOLIDATED****************
            '****************************************
            Dim dt As DataTable
            'LAST INFO
            dt = dsProject8_Last.Tables(0)

            Dim i As Integer
            Dim idgl4 As String
            Dim debit As Boolean
            Dim total_debit As Double
            Dim total_credit As Double
            Dim amount As Double
            Dim rows() As DataRow
            Dim gl1_name As String
            Dim gl3_name As String
            Dim row As DataRow

            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i)("idgl4")
                    debit = CBool(dt.Rows(i)("debit"))
                    total_debit = CDbl(dt.Rows(i)("total_debit"))
                    total_credit = CDbl(dt.Rows(i)("total_credit"))

                    amount = 0
                    If debit = True Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If
                    ' Scaling and the zero skip match the current period, so an account with no
                    ' previous balance adds no row.
                    amount = Math.Round(amount * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)
                    If amount = 0 Then Continue For

                    gl1_name = ""
                    ' The names come from the same dtConsolidated_Detail as the current period, so
                    ' the current and previous rows of one account carry matching gl1_name and
                    ' gl3_name.
                    rows = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                    If rows.Count > 0 Then
                        row = myDataSetProcessed.BalanceSheet.NewRow

                        gl3_name = CStr(rows(0)("gl1_name"))

                        row("gl1_name") = rows(0)("gl1_name")
                        row("gl3_name") = rows(0)("consolidated_title")
                        ' Only total_amount_last is filled and total_amount and the project
                        ' columns stay unset, so an account's current and previous figures sit on
                        ' separate rows.
                        row("total_amount_last") = amount

                        myDataSetProcessed.BalanceSheet.Rows.Add(row)

                        If gl3_name = "LIABILITIES" Or gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity_Previous += amount
                            Total_Liabilities_Equity_Last += amount
                        End If
                        ' The grouping rule matches the current period: equity-type groups add to
                        ' both previous sums, and LIABILITIES adds only to
                        ' Liabilities_Equity_Previous.
                        If gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Equity_Last(7) += amount
                            Total_Equity_Last += amount
                        End If
                    End If
                Next i
                '*************************************************************************
                'undivided profits (fetching value needed into table group3 for all projects - used in both codes v8 & v9)
                Dim undivided_profits As Double = 0
                Dim project8_idgl4 As String
                Dim project9_idgl4 As String

                Dim project_id As Integer
                project_id = project_id_array(7)

                '#############################################################################################
                'fetching names of columns in group4 linked with undivided profids in group3
                '#############################################################################################
                project8_idgl4 = Nothing
                project9_idgl4 = Nothing
                Dim dt_names_columns As DataTable
                dt_names_columns = dtUndividedProfits
                If dt_names_columns.Rows.Count > 0 Then
                    ' The previous period uses the same two account ids as the current period,
                    ' read from the project8_idgl4 column in rows 0 and 1.
                    project8_idgl4 = dt_names_columns.Rows(0)("project8_idgl4") & ""
                    project9_idgl4 = dt_names_columns.Rows(1)("project8_idgl4") & ""
                End If
                dt_names_columns = Nothing
                '#############################################################################################

                dt = dsProject8_Last.Tables(0) 'LAST INFO
                ' Sums the two accounts' raw previous-period balances with the same sign rule as
                ' the first pass.
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        idgl4 = dt.Rows(i)("idgl4")
                        debit = CBool(dt.Rows(i)("debit"))
                        total_debit = CDbl(dt.Rows(i)("total_debit"))
                        total_credit = CDbl(dt.Rows(i)("total_credit"))

                        amount = 0

                        'project 8
                        If idgl4 = project8_idgl4 Or idgl4 = project9_idgl4 Then
                            If debit = True Then
                                amount = total_debit - total_credit
                            Else
                                amount = total_credit - total_debit
                            End If
                            undivided_profits += amount
                        End If
                    Next i
                End If

                Dim net_surplus As Decimal = 0
                ' Example: a ProjectNetSurplus_Last(7) of 1,000,000 plus undivided balances of
                ' -250,000 gives 750,000, which scales to 0.75.
                net_surplus = ProjectNetSurplus_Last(7) + undivided_profits
                net_surplus = Math.Round(net_surplus * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)

                ' The previous period's UNDIVIDED PROFITS row fills only total_amount_last; like
                ' every row here, it is added only when dsProject8_Last has rows.
                row = myDataSetProcessed.BalanceSheet.NewRow
                row("gl1_name") = "EQUITY"
                row("gl3_name") = "UNDIVIDED PROFITS"
                row("total_amount_last") = net_surplus

                myDataSetProcessed.BalanceSheet.Rows.Add(row)

                Liabilities_Equity_Previous += net_surplus
                Total_Liabilities_Equity_Last += net_surplus
                Equity_Last(7) += net_surplus
                Total_Equity_Last += net_surplus
            End If

            dt = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Current period for project nine. The steps match ProcessData_Project8, but they read
    ''' dsProject9, use slot 8 of the per-project arrays and take account ids from the
    ''' project9_idgl4 column. It adds into the same Total_Liabilities_Equity and Total_Equity as
    ''' project eight, so those totals build up across projects.
    ''' </summary>
    Private Sub ProcessData_Project9(ByVal column_position As Integer)
        Try
            ' Only slot 8 is cleared; project eight's slot 7 and the grand totals are left alone.
            Liabilities_Equity(8) = 0
            Equity(8) = 0

            '****************************************
            '*************CONSOLIDATED****************
            '****************************************
            Dim dt As DataTable
            'CURRENT INFO
            dt = dsProject9.Tables(0)

            Dim i As Integer
            Dim idgl4 As String
            Dim debit As Boolean
            Dim total_debit As Double
            Dim total_credit As Double
            Dim amount As Double
            Dim rows() As DataRow
            Dim gl1_name As String
            Dim gl3_name As String
            Dim row As DataRow

            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i)("idgl4")
                    debit = CBool(dt.Rows(i)("debit"))
                    total_debit = CDbl(dt.Rows(i)("total_debit"))
                    total_credit = CDbl(dt.Rows(i)("total_credit"))

                    amount = 0
                    If debit = True Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If
                    ' Example for a credit account: 1,000,000 credit and 1,200,000 debit give
                    ' -200,000, which becomes -0.2. A negative amount is kept and lowers the
                    ' totals it is added to.
                    amount = Math.Round(amount * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)
                    If amount = 0 Then Continue For

                    gl1_name = ""
                    ' A project-nine account missing from dtConsolidated_Detail is dropped, and
                    ' only the first match supplies the names.
                    rows = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                    If rows.Count > 0 Then
                        row = myDataSetProcessed.BalanceSheet.NewRow

                        gl3_name = CStr(rows(0)("gl1_name"))

                        row("gl1_name") = rows(0)("gl1_name")
                        row("gl3_name") = rows(0)("consolidated_title")
                        ' column_position alone picks the projectN column for project nine; it
                        ' need not be 9.
                        row("total_amount") = amount

                        'project assignation
                        Select Case column_position
                            Case 1
                                row("project1") = amount
                            Case 2
                                row("project2") = amount
                            Case 3
                                row("project3") = amount
                            Case 4
                                row("project4") = amount
                            Case 5
                                row("project5") = amount
                            Case 6
                                row("project6") = amount
                            Case 7
                                row("project7") = amount
                            Case 8
                                row("project8") = amount
                            Case 9
                                row("project9") = amount
                            Case 10
                                row("project10") = amount
                        End Select

                        myDataSetProcessed.BalanceSheet.Rows.Add(row)

                        ' The same grouping rule as project eight, with the per-project sums going
                        ' to slot 8.
                        If gl3_name = "LIABILITIES" Or gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity(8) += amount
                            Total_Liabilities_Equity += amount
                        End If
                        If gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Equity(8) += amount
                            Total_Equity += amount
                        End If
                    End If
                Next i
                '*************************************************************************
                'undivided profits (fetching value needed into table group3 for all projects - used in both codes v8 & v9)
                Dim undivided_profits As Double = 0
                Dim project8_idgl4 As String
                Dim project9_idgl4 As String

                Dim project_id As Integer
                project_id = project_id_array(8)


                '#############################################################################################
                'fetching names of columns in group4 linked with undivided profids in group3
                '#############################################################################################
                project8_idgl4 = Nothing
                project9_idgl4 = Nothing
                Dim dt_names_columns As DataTable
                dt_names_columns = dtUndividedProfits
                If dt_names_columns.Rows.Count > 0 Then
                    ' Project nine takes both account ids from the project9_idgl4 column, rows 0
                    ' and 1, so its undivided-profit accounts can differ from project eight's. A
                    ' non-empty table again needs at least two rows.
                    project8_idgl4 = dt_names_columns.Rows(0)("project9_idgl4") & ""
                    project9_idgl4 = dt_names_columns.Rows(1)("project9_idgl4") & ""
                End If
                dt_names_columns = Nothing
                '#############################################################################################

                dt = dsProject9.Tables(0) 'CURRENT INFO
                ' Sums the raw balances of those two accounts from dsProject9, before any scaling.
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        idgl4 = dt.Rows(i)("idgl4")
                        debit = CBool(dt.Rows(i)("debit"))
                        total_debit = CDbl(dt.Rows(i)("total_debit"))
                        total_credit = CDbl(dt.Rows(i)("total_credit"))

                        amount = 0

                        'project 9
                        If idgl4 = project8_idgl4 Or idgl4 = project9_idgl4 Then
                            If debit = True Then
                                amount = total_debit - total_credit
                            Else
                                amount = total_credit - total_debit
                            End If
                            undivided_profits += amount
                        End If
                    Next i 'net surplus
                End If

                Dim net_surplus As Decimal = 0
                ' The raw sum is added to ProjectNetSurplus(8) and then scaled; for example,
                ' 1,500,000 becomes 1.5.
                net_surplus = ProjectNetSurplus(8) + undivided_profits
                net_surplus = Math.Round(net_surplus * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)

                ' Project nine's UNDIVIDED PROFITS row is EQUITY too, so it goes into slot 8 of
                ' both per-project arrays and into both grand totals.
                row = myDataSetProcessed.BalanceSheet.NewRow
                row("gl1_name") = "EQUITY"
                row("gl3_name") = "UNDIVIDED PROFITS"
                row("total_amount") = net_surplus
                'project assignation
                Select Case column_position
                    Case 1
                        row("project1") = net_surplus
                    Case 2
                        row("project2") = net_surplus
                    Case 3
                        row("project3") = net_surplus
                    Case 4
                        row("project4") = net_surplus
                    Case 5
                        row("project5") = net_surplus
                    Case 6
                        row("project6") = net_surplus
                    Case 7
                        row("project7") = net_surplus
                    Case 8
                        row("project8") = net_surplus
                    Case 9
                        row("project9") = net_surplus
                    Case 10
                        row("project10") = net_surplus
                End Select

                row("total_amount") = net_surplus
                myDataSetProcessed.BalanceSheet.Rows.Add(row)
                Liabilities_Equity(8) += net_surplus
                Total_Liabilities_Equity += net_surplus
                Equity(8) += net_surplus
                Total_Equity += net_surplus
            End If

            dt = Nothing

        Catch ex As Exception
            ' As in the other methods, the exception goes to the caller unchanged, and any rows
            ' already added remain.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Previous period for project nine. It reads dsProject9_Last and fills only total_amount_last,
    ''' Equity_Last(8), Liabilities_Equity_Previous and the grand totals ending in _Last.
    ''' </summary>
    Private Sub ProcessData_Project9_Last()
        Try
            ' Clearing this shared value discards whatever ProcessData_Project8_Last had summed
            ' into it.
            Liabilities_Equity_Previous = 0
            Equity_Last(8) = 0

            '****************************************
            '*************CONSOLIDATED****************
            '****************************************
            Dim dt As DataTable
            'LAST INFO
            dt = dsProject9_Last.Tables(0)

            Dim i As Integer
            Dim idgl4 As String
            Dim debit As Boolean
            Dim total_debit As Double
            Dim total_credit As Double
            Dim amount As Double
            Dim rows() As DataRow
            Dim gl1_name As String
            Dim gl3_name As String
            Dim row As DataRow

            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    idgl4 = dt.Rows(i)("idgl4")
                    debit = CBool(dt.Rows(i)("debit"))
                    total_debit = CDbl(dt.Rows(i)("total_debit"))
                    total_credit = CDbl(dt.Rows(i)("total_credit"))

                    amount = 0
                    If debit = True Then
                        amount = total_debit - total_credit
                    Else
                        amount = total_credit - total_debit
                    End If
                    ' A previous balance that rounds to 0 in millions is skipped and adds no row.
                    amount = Math.Round(amount * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)
                    If amount = 0 Then Continue For

                    gl1_name = ""
                    ' The names come from the same detail table as the current period, so the
                    ' previous row matches its current counterpart.
                    rows = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")

                    If rows.Count > 0 Then
                        row = myDataSetProcessed.BalanceSheet.NewRow

                        gl3_name = CStr(rows(0)("gl1_name"))

                        row("gl1_name") = rows(0)("gl1_name")
                        row("gl3_name") = rows(0)("consolidated_title")
                        ' Only total_amount_last is filled, so this row is separate from the
                        ' account's current-period row.
                        row("total_amount_last") = amount

                        myDataSetProcessed.BalanceSheet.Rows.Add(row)


                        If gl3_name = "LIABILITIES" Or gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Liabilities_Equity_Previous += amount
                            Total_Liabilities_Equity_Last += amount
                        End If
                        ' Equity-type groups add to Equity_Last(8) and Total_Equity_Last, on top
                        ' of the liabilities-and-equity sums above.
                        If gl3_name = "EQUITY" Or gl3_name = "FUND CONTRIBUTIONS" Then
                            Equity_Last(8) += amount
                            Total_Equity_Last += amount
                        End If
                    End If
                Next i
                '*************************************************************************
                'undivided profits (fetching value needed into table group3 for all projects - used in both codes v8 & v9)
                Dim undivided_profits As Double = 0
                Dim project8_idgl4 As String
                Dim project9_idgl4 As String

                Dim project_id As Integer
                project_id = project_id_array(8)


                '#############################################################################################
                'fetching names of columns in group4 linked with undivided profids in group3
                '#############################################################################################
                project8_idgl4 = Nothing
                project9_idgl4 = Nothing
                Dim dt_names_columns As DataTable
                dt_names_columns = dtUndividedProfits
                If dt_names_columns.Rows.Count > 0 Then
                    ' The account ids match ProcessData_Project9, read from the project9_idgl4
                    ' column.
                    project8_idgl4 = dt_names_columns.Rows(0)("project9_idgl4") & ""
                    project9_idgl4 = dt_names_columns.Rows(1)("project9_idgl4") & ""
                End If
                dt_names_columns = Nothing
                '#############################################################################################

                dt = dsProject9_Last.Tables(0) 'LAST INFO
                ' Sums the raw previous-period balances of the two undivided-profit accounts.
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        idgl4 = dt.Rows(i)("idgl4")
                        debit = CBool(dt.Rows(i)("debit"))
                        total_debit = CDbl(dt.Rows(i)("total_debit"))
                        total_credit = CDbl(dt.Rows(i)("total_credit"))

                        amount = 0

                        'project 9
                        If idgl4 = project8_idgl4 Or idgl4 = project9_idgl4 Then
                            If debit = True Then
                                amount = total_debit - total_credit
                            Else
                                amount = total_credit - total_debit
                            End If
                            undivided_profits += amount
                        End If
                    Next i
                End If

                Dim net_surplus As Decimal = 0
                ' ProjectNetSurplus_Last(8) must already hold project nine's previous net surplus;
                ' the combined raw value is then scaled to millions.
                net_surplus = ProjectNetSurplus_Last(8) + undivided_profits
                net_surplus = Math.Round(net_surplus * CDbl(0.000001), 6, MidpointRounding.AwayFromZero)


                ' The previous period's UNDIVIDED PROFITS row for project nine is written only
                ' when dsProject9_Last has rows.
                row = myDataSetProcessed.BalanceSheet.NewRow
                row("gl1_name") = "EQUITY"
                row("gl3_name") = "UNDIVIDED PROFITS"
                row("total_amount_last") = net_surplus

                myDataSetProcessed.BalanceSheet.Rows.Add(row)

                Liabilities_Equity_Previous += net_surplus
                Total_Liabilities_Equity_Last += net_surplus
                Equity_Last(8) += net_surplus
                Total_Equity_Last += net_surplus
            End If

            dt = Nothing

        Catch ex As Exception
            ' Failures reach the caller with their original stack trace.
            Throw
        End Try
    End Sub


End Class
