' Turns each project's general-ledger balances into statement-of-operations rows. ProcessData4
' through ProcessData8 each read one dataset (dsProject4 to dsProject8), sign every non-zero
' account balance, and append a BalanceSheet row carrying it in that project's column and in
' total_amount. Each sums income and expenses into a net surplus for its slot, 3 to 7, of the
' shared arrays. From that it derives the GRF share, the surplus after GRF, the surplus after
' unrealized items and an annualized figure. Every derived value is also added with += to a
' form-level total, and Net_Unrealized_Current_YTD_Balance must be filled before these methods
' run.
Partial Public Class frmReportStatementOperationConsolidatedLP
    Inherits System.Windows.Forms.Form

    '##########################################################################

    'LO PP
    'LO 1
    'LO 2

    'LO DP 1
    'LO DP 2
    'LO DP 3

    Private Sub ProcessData4()
        ' Only NetSurplus, NetSurplus_After_GRF, NetSurplus_After_Unrealized and Annualized_Net
        ' for slot 3 are cleared at the start. GRF_Current_YTD_Balance(3) and the form-level
        ' totals are not, so when dsProject4 has no rows they keep exactly the values they held
        ' before.
        Try
            'Init variable
            NetSurplus(3) = 0
            NetSurplus_After_GRF(3) = 0
            NetSurplus_After_Unrealized(3) = 0
            Annualized_Net(3) = 0

            ' These accumulators belong to this project alone and start at zero on every call,
            ' while the shared *_Total fields keep their values between calls.
            Dim my_Total_Income As Double = 0
            Dim my_Total_Expenses As Double = 0

            With dsProject4.Tables(0)
                ' An empty table skips everything below, so no BalanceSheet rows are added and
                ' slot 3 stays at the zeros just set.
                If .Rows.Count > 0 Then

                    Dim my_IDD As Boolean
                    Dim my_total_debit, my_total_credit As Double
                    Dim Current_Saldo As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The debit flag marks the account's normal side. These assignments rely
                        ' on implicit conversion from Object, so a DBNull in debit, total_debit or
                        ' total_credit raises an InvalidCastException, which reaches the Catch
                        ' below.
                        my_IDD = .Rows(i)("debit")
                        my_total_debit = .Rows(i)("total_debit")
                        my_total_credit = .Rows(i)("total_credit")
                        Current_Saldo = 0

                        ' The balance is measured on the normal side, so a positive figure means
                        ' the account carries its usual balance. For example, a debit-normal
                        ' account with total_debit 500 and total_credit 200 gives 300, and a
                        ' credit-normal account with credit 800 and debit 100 gives 700. Either
                        ' kind gives a negative number when the opposite side is larger.
                        If (my_IDD = True) Then
                            Current_Saldo = my_total_debit - my_total_credit
                        Else
                            Current_Saldo = my_total_credit - my_total_debit
                        End If

                        ' Accounts that net to exactly zero produce no row and do not touch the
                        ' income or expense totals.
                        If Current_Saldo <> 0 Then
                            Dim dr As DataRow
                            ' NewRow only creates a row with the BalanceSheet schema; the row
                            ' joins the table when Rows.Add runs, after the amount columns are
                            ' set.
                            dr = myDataSetProcessed.BalanceSheet.NewRow

                            ' The hierarchy columns are copied as they are for every non-zero
                            ' account, whatever its gl1_name, so grouping in the report follows
                            ' these values.
                            dr("gl1_name") = .Rows(i)("gl1_name")

                            'Surplus Lowest Level
                            dr("gl2_nolevel") = .Rows(i)("gl2_nolevel")
                            dr("gl2_name") = .Rows(i)("gl2_name")
                            dr("gl3_nolevel") = .Rows(i)("gl3_nolevel")
                            dr("gl3_name") = .Rows(i)("gl3_name")
                            dr("gl4_code") = .Rows(i)("gl4_code")
                            dr("gl4_name") = .Rows(i)("gl4_name")

                            ' Only a gl1_name of exactly INCOME or EXPENSES gets amounts. A row
                            ' with any other top-level name is still added below, with the
                            ' hierarchy columns but no project4 or total_amount value set here,
                            ' and it counts toward neither total.
                            If .Rows(i)("gl1_name") = "INCOME" Then
                                ' Credit-normal income adds its balance. A debit-normal account
                                ' under INCOME works against income: with debit 150 and credit 50
                                ' its balance is 100, so income drops by 100 and the row shows
                                ' -100. As a result, the row amounts always sum to
                                ' my_Total_Income.
                                If (my_IDD = False) Then 'Kredit surplus
                                    my_Total_Income = my_Total_Income + Current_Saldo
                                    dr("project4") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Income = my_Total_Income - Current_Saldo
                                    dr("project4") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If

                            ' Mirror of the income rule with the sides swapped. Debit-normal
                            ' expenses add their balance, while a credit-normal account under
                            ' EXPENSES, such as one with credit 80 and debit 20, lowers expenses
                            ' by 60 and is shown as -60.
                            If .Rows(i)("gl1_name") = "EXPENSES" Then
                                If (my_IDD = True) Then 'Debit surplus
                                    my_Total_Expenses = my_Total_Expenses + Current_Saldo
                                    dr("project4") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Expenses = my_Total_Expenses - Current_Saldo
                                    dr("project4") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If
                            ' Each added row fills only this project's column and total_amount, so
                            ' an account that appears in several projects becomes several rows
                            ' rather than one row spread over columns.
                            myDataSetProcessed.BalanceSheet.Rows.Add(dr)
                        End If
                    Next

                    ' Net surplus is income minus expenses, both already signed by the rules
                    ' above. For example, income 120,000 and expenses 70,000 give 50,000; a loss
                    ' comes out negative and is added to NetSurplusTotal as such.
                    NetSurplus(3) = my_Total_Income - my_Total_Expenses
                    NetSurplusTotal += NetSurplus(3)

                    'GRF Current YTD Balance
                    If GRF(3) <> "" Then
                        ' When the project has a GRF entry, its share is the
                        ' NumericUpDownGRFPercent percentage applied to the surplus: 10 percent of
                        ' 50,000 is 5,000. A project with an empty GRF entry gets zero and adds
                        ' nothing to GRF_Current_YTD_Balance_Total.
                        GRF_Current_YTD_Balance(3) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(3)
                        '####################################################################
                        GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(3)
                    Else
                        GRF_Current_YTD_Balance(3) = 0
                    End If

                    ' Continuing the example, 50,000 less the 5,000 share leaves 45,000.
                    NetSurplus_After_GRF(3) = NetSurplus(3) - GRF_Current_YTD_Balance(3)
                    NetSurplus_After_GRF_Total += NetSurplus_After_GRF(3)

                    ' Net_Unrealized_Current_YTD_Balance(3) is only read here, so it must hold its
                    ' figure before this method runs. Continuing the example, 45,000 plus an
                    ' unrealized 2,000 gives 47,000.
                    NetSurplus_After_Unrealized(3) = NetSurplus_After_GRF(3) + Net_Unrealized_Current_YTD_Balance(3)
                    NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(3)

                    ' This is based on the surplus after the reserve and excludes unrealized
                    ' gains. It is scaled to twelve months: 45,000 through June becomes 90,000.
                    Annualized_Net(3) = NetSurplus_After_GRF(3) * 12 / Month(DateTimePicker1.Value)
                    ' Month returns 1 to 12, so the divisor is never zero; in December the
                    ' annualized figure equals the surplus after GRF.
                    Annualized_Net_Total += Annualized_Net(3)

                End If
            End With

        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData4, applied to dsProject5, slot 4 of the shared arrays and the
    ''' project5 column. The five methods match line for line, so the project columns stay
    ''' comparable only while all of them are kept alike.
    ''' </summary>
    Private Sub ProcessData5()
        Try
            'Init variable
            NetSurplus(4) = 0
            NetSurplus_After_GRF(4) = 0
            NetSurplus_After_Unrealized(4) = 0
            Annualized_Net(4) = 0

            Dim my_Total_Income As Double = 0
            Dim my_Total_Expenses As Double = 0

            With dsProject5.Tables(0)
                ' When dsProject5 is empty the method adds nothing, and GRF_Current_YTD_Balance(4)
                ' keeps whatever value it held before.
                If .Rows.Count > 0 Then

                    Dim my_IDD As Boolean
                    Dim my_total_debit, my_total_credit As Double
                    Dim Current_Saldo As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        my_IDD = .Rows(i)("debit")
                        my_total_debit = .Rows(i)("total_debit")
                        my_total_credit = .Rows(i)("total_credit")
                        Current_Saldo = 0

                        ' For example, a credit-normal income account with credit 9,000 and debit
                        ' 1,000 has a balance of 8,000, which is added to income and shown as
                        ' 8,000 in project5.
                        If (my_IDD = True) Then
                            Current_Saldo = my_total_debit - my_total_credit
                        Else
                            Current_Saldo = my_total_credit - my_total_debit
                        End If

                        If Current_Saldo <> 0 Then
                            Dim dr As DataRow
                            dr = myDataSetProcessed.BalanceSheet.NewRow

                            dr("gl1_name") = .Rows(i)("gl1_name")

                            'Surplus Lowest Level
                            dr("gl2_nolevel") = .Rows(i)("gl2_nolevel")
                            dr("gl2_name") = .Rows(i)("gl2_name")
                            dr("gl3_nolevel") = .Rows(i)("gl3_nolevel")
                            dr("gl3_name") = .Rows(i)("gl3_name")
                            dr("gl4_code") = .Rows(i)("gl4_code")
                            dr("gl4_name") = .Rows(i)("gl4_name")

                            If .Rows(i)("gl1_name") = "INCOME" Then
                                If (my_IDD = False) Then 'Kredit surplus
                                    my_Total_Income = my_Total_Income + Current_Saldo
                                    dr("project5") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Income = my_Total_Income - Current_Saldo
                                    dr("project5") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If

                            If .Rows(i)("gl1_name") = "EXPENSES" Then
                                If (my_IDD = True) Then 'Debit surplus
                                    my_Total_Expenses = my_Total_Expenses + Current_Saldo
                                    dr("project5") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Expenses = my_Total_Expenses - Current_Saldo
                                    dr("project5") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(dr)
                        End If
                    Next

                    ' If expenses exceed income, for example income 20,000 and expenses 26,000,
                    ' the surplus is -6,000. Every figure derived from it below is then negative
                    ' too, unless an unrealized amount offsets it.
                    NetSurplus(4) = my_Total_Income - my_Total_Expenses
                    NetSurplusTotal += NetSurplus(4)

                    'GRF Current YTD Balance
                    If GRF(4) <> "" Then
                        ' With a 10 percent setting, the -6,000 loss gives a share of -600, and
                        ' subtracting it leaves -5,400. The share therefore shrinks a loss just as
                        ' it shrinks a surplus.
                        GRF_Current_YTD_Balance(4) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(4)
                        '####################################################################
                        GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(4)
                    Else
                        GRF_Current_YTD_Balance(4) = 0
                    End If

                    NetSurplus_After_GRF(4) = NetSurplus(4) - GRF_Current_YTD_Balance(4)
                    NetSurplus_After_GRF_Total += NetSurplus_After_GRF(4)

                    NetSurplus_After_Unrealized(4) = NetSurplus_After_GRF(4) + Net_Unrealized_Current_YTD_Balance(4)
                    NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(4)

                    ' For a date in March, 30,000 after GRF scales to 30,000 × 12 / 3 = 120,000;
                    ' only the month of DateTimePicker1 matters, not the day.
                    Annualized_Net(4) = NetSurplus_After_GRF(4) * 12 / Month(DateTimePicker1.Value)
                    Annualized_Net_Total += Annualized_Net(4)

                End If
            End With

        Catch ex As Exception
            ' The bare Throw keeps the original stack trace. Rows already added to BalanceSheet
            ' and totals already increased before the failure are not undone.
            Throw
        End Try
    End Sub

    'DP
    Private Sub ProcessData6()
        ' Same steps as ProcessData4, for dsProject6, slot 5 and the project6 column.
        Try
            'Init variable
            NetSurplus(5) = 0
            NetSurplus_After_GRF(5) = 0
            NetSurplus_After_Unrealized(5) = 0
            Annualized_Net(5) = 0

            Dim my_Total_Income As Double = 0
            Dim my_Total_Expenses As Double = 0

            With dsProject6.Tables(0)
                If .Rows.Count > 0 Then

                    Dim my_IDD As Boolean
                    Dim my_total_debit, my_total_credit As Double
                    Dim Current_Saldo As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        my_IDD = .Rows(i)("debit")
                        my_total_debit = .Rows(i)("total_debit")
                        my_total_credit = .Rows(i)("total_credit")
                        Current_Saldo = 0

                        If (my_IDD = True) Then
                            Current_Saldo = my_total_debit - my_total_credit
                        Else
                            Current_Saldo = my_total_credit - my_total_debit
                        End If

                        If Current_Saldo <> 0 Then
                            Dim dr As DataRow
                            dr = myDataSetProcessed.BalanceSheet.NewRow

                            dr("gl1_name") = .Rows(i)("gl1_name")

                            'Surplus Lowest Level
                            dr("gl2_nolevel") = .Rows(i)("gl2_nolevel")
                            dr("gl2_name") = .Rows(i)("gl2_name")
                            dr("gl3_nolevel") = .Rows(i)("gl3_nolevel")
                            dr("gl3_name") = .Rows(i)("gl3_name")
                            dr("gl4_code") = .Rows(i)("gl4_code")
                            dr("gl4_name") = .Rows(i)("gl4_name")

                            ' The gl1_name test compares the stored value with the literal text,
                            ' so a differently spelled name takes neither branch and its row is
                            ' added without amounts.
                            If .Rows(i)("gl1_name") = "INCOME" Then
                                If (my_IDD = False) Then 'Kredit surplus
                                    my_Total_Income = my_Total_Income + Current_Saldo
                                    dr("project6") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Income = my_Total_Income - Current_Saldo
                                    dr("project6") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If

                            If .Rows(i)("gl1_name") = "EXPENSES" Then
                                If (my_IDD = True) Then 'Debit surplus
                                    my_Total_Expenses = my_Total_Expenses + Current_Saldo
                                    dr("project6") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Expenses = my_Total_Expenses - Current_Saldo
                                    dr("project6") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(dr)
                        End If
                    Next

                    NetSurplus(5) = my_Total_Income - my_Total_Expenses
                    NetSurplusTotal += NetSurplus(5)

                    'GRF Current YTD Balance
                    If GRF(5) <> "" Then
                        GRF_Current_YTD_Balance(5) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(5)
                        '####################################################################
                        GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(5)
                    Else
                        GRF_Current_YTD_Balance(5) = 0
                    End If

                    ' The share is computed from NetSurplus(5) and then subtracted, so the surplus
                    ' after GRF works out to NetSurplus(5) × (1 − percent/100). That is 80 percent
                    ' of the surplus at a 20 percent setting, or all of it when GRF(5) is empty.
                    NetSurplus_After_GRF(5) = NetSurplus(5) - GRF_Current_YTD_Balance(5)
                    NetSurplus_After_GRF_Total += NetSurplus_After_GRF(5)

                    NetSurplus_After_Unrealized(5) = NetSurplus_After_GRF(5) + Net_Unrealized_Current_YTD_Balance(5)
                    NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(5)

                    Annualized_Net(5) = NetSurplus_After_GRF(5) * 12 / Month(DateTimePicker1.Value)
                    Annualized_Net_Total += Annualized_Net(5)

                End If
            End With

        Catch ex As Exception
            ' The exception leaves the method unchanged; when it does, slot 5 may hold partly
            ' updated figures.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ProcessData4, for dsProject7, slot 6 and the project7 column.
    ''' </summary>
    Private Sub ProcessData7()
        Try
            'Init variable
            NetSurplus(6) = 0
            NetSurplus_After_GRF(6) = 0
            NetSurplus_After_Unrealized(6) = 0
            Annualized_Net(6) = 0

            Dim my_Total_Income As Double = 0
            Dim my_Total_Expenses As Double = 0

            With dsProject7.Tables(0)
                If .Rows.Count > 0 Then

                    Dim my_IDD As Boolean
                    Dim my_total_debit, my_total_credit As Double
                    Dim Current_Saldo As Double
                    ' The loop visits rows in table order, which decides the order in which rows
                    ' enter BalanceSheet; the income and expense totals are plain sums.
                    For i As Integer = 0 To .Rows.Count - 1
                        my_IDD = .Rows(i)("debit")
                        my_total_debit = .Rows(i)("total_debit")
                        my_total_credit = .Rows(i)("total_credit")
                        Current_Saldo = 0

                        If (my_IDD = True) Then
                            Current_Saldo = my_total_debit - my_total_credit
                        Else
                            Current_Saldo = my_total_credit - my_total_debit
                        End If

                        If Current_Saldo <> 0 Then
                            Dim dr As DataRow
                            dr = myDataSetProcessed.BalanceSheet.NewRow

                            dr("gl1_name") = .Rows(i)("gl1_name")

                            'Surplus Lowest Level
                            dr("gl2_nolevel") = .Rows(i)("gl2_nolevel")
                            dr("gl2_name") = .Rows(i)("gl2_name")
                            dr("gl3_nolevel") = .Rows(i)("gl3_nolevel")
                            dr("gl3_name") = .Rows(i)("gl3_name")
                            dr("gl4_code") = .Rows(i)("gl4_code")
                            dr("gl4_name") = .Rows(i)("gl4_name")

                            If .Rows(i)("gl1_name") = "INCOME" Then
                                If (my_IDD = False) Then 'Kredit surplus
                                    my_Total_Income = my_Total_Income + Current_Saldo
                                    dr("project7") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Income = my_Total_Income - Current_Saldo
                                    dr("project7") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If

                            If .Rows(i)("gl1_name") = "EXPENSES" Then
                                If (my_IDD = True) Then 'Debit surplus
                                    my_Total_Expenses = my_Total_Expenses + Current_Saldo
                                    dr("project7") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Expenses = my_Total_Expenses - Current_Saldo
                                    dr("project7") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(dr)
                        End If
                    Next

                    ' Running totals such as NetSurplusTotal are only ever increased with += in
                    ' these methods. After ProcessData4 through ProcessData8, each total therefore
                    ' holds the sum of the values computed for projects whose tables had rows,
                    ' plus whatever it held beforehand.
                    NetSurplus(6) = my_Total_Income - my_Total_Expenses
                    NetSurplusTotal += NetSurplus(6)

                    'GRF Current YTD Balance
                    If GRF(6) <> "" Then
                        GRF_Current_YTD_Balance(6) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(6)
                        '####################################################################
                        GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(6)
                    Else
                        GRF_Current_YTD_Balance(6) = 0
                    End If

                    NetSurplus_After_GRF(6) = NetSurplus(6) - GRF_Current_YTD_Balance(6)
                    NetSurplus_After_GRF_Total += NetSurplus_After_GRF(6)

                    NetSurplus_After_Unrealized(6) = NetSurplus_After_GRF(6) + Net_Unrealized_Current_YTD_Balance(6)
                    NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(6)

                    ' Annualizing uses the surplus after GRF, not NetSurplus_After_Unrealized(6),
                    ' so the unrealized amount never affects Annualized_Net_Total.
                    Annualized_Net(6) = NetSurplus_After_GRF(6) * 12 / Month(DateTimePicker1.Value)
                    Annualized_Net_Total += Annualized_Net(6)

                End If
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Last of the five per-project methods, with the same steps as ProcessData4 for dsProject8,
    ''' slot 7 and the project8 column.
    ''' </summary>
    Private Sub ProcessData8()
        Try
            'Init variable
            NetSurplus(7) = 0
            NetSurplus_After_GRF(7) = 0
            NetSurplus_After_Unrealized(7) = 0
            Annualized_Net(7) = 0

            Dim my_Total_Income As Double = 0
            Dim my_Total_Expenses As Double = 0

            With dsProject8.Tables(0)
                If .Rows.Count > 0 Then

                    Dim my_IDD As Boolean
                    Dim my_total_debit, my_total_credit As Double
                    Dim Current_Saldo As Double
                    For i As Integer = 0 To .Rows.Count - 1
                        my_IDD = .Rows(i)("debit")
                        my_total_debit = .Rows(i)("total_debit")
                        my_total_credit = .Rows(i)("total_credit")
                        Current_Saldo = 0

                        If (my_IDD = True) Then
                            Current_Saldo = my_total_debit - my_total_credit
                        Else
                            Current_Saldo = my_total_credit - my_total_debit
                        End If

                        ' A zero net balance, such as total_debit and total_credit both at 2,500,
                        ' leaves the account off the report for this project entirely.
                        If Current_Saldo <> 0 Then
                            Dim dr As DataRow
                            dr = myDataSetProcessed.BalanceSheet.NewRow

                            dr("gl1_name") = .Rows(i)("gl1_name")

                            'Surplus Lowest Level
                            dr("gl2_nolevel") = .Rows(i)("gl2_nolevel")
                            dr("gl2_name") = .Rows(i)("gl2_name")
                            dr("gl3_nolevel") = .Rows(i)("gl3_nolevel")
                            dr("gl3_name") = .Rows(i)("gl3_name")
                            dr("gl4_code") = .Rows(i)("gl4_code")
                            dr("gl4_name") = .Rows(i)("gl4_name")

                            If .Rows(i)("gl1_name") = "INCOME" Then
                                If (my_IDD = False) Then 'Kredit surplus
                                    my_Total_Income = my_Total_Income + Current_Saldo
                                    dr("project8") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Income = my_Total_Income - Current_Saldo
                                    dr("project8") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If

                            If .Rows(i)("gl1_name") = "EXPENSES" Then
                                If (my_IDD = True) Then 'Debit surplus
                                    my_Total_Expenses = my_Total_Expenses + Current_Saldo
                                    dr("project8") = Current_Saldo
                                    dr("total_amount") = Current_Saldo
                                Else
                                    my_Total_Expenses = my_Total_Expenses - Current_Saldo
                                    dr("project8") = Current_Saldo * -1
                                    dr("total_amount") = Current_Saldo * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(dr)
                        End If
                    Next

                    NetSurplus(7) = my_Total_Income - my_Total_Expenses
                    NetSurplusTotal += NetSurplus(7)

                    'GRF Current YTD Balance

                    If GRF(7) <> "" Then
                        ' The rate is read from NumericUpDownGRFPercent at this point, so each
                        ' project with a GRF entry is charged at whatever rate the control shows
                        ' when its method runs.
                        GRF_Current_YTD_Balance(7) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus(7)
                        '####################################################################
                        GRF_Current_YTD_Balance_Total += GRF_Current_YTD_Balance(7)
                    Else
                        GRF_Current_YTD_Balance(7) = 0
                    End If

                    NetSurplus_After_GRF(7) = NetSurplus(7) - GRF_Current_YTD_Balance(7)
                    NetSurplus_After_GRF_Total += NetSurplus_After_GRF(7)

                    ' This figure combines the surplus after GRF with the unrealized amount held
                    ' for slot 7, and unlike the annualized value it is not scaled by the month.
                    NetSurplus_After_Unrealized(7) = NetSurplus_After_GRF(7) + Net_Unrealized_Current_YTD_Balance(7)
                    NetSurplus_After_Unrealized_Total += NetSurplus_After_Unrealized(7)

                    Annualized_Net(7) = NetSurplus_After_GRF(7) * 12 / Month(DateTimePicker1.Value)
                    Annualized_Net_Total += Annualized_Net(7)

                End If
            End With

        Catch ex As Exception
            ' The exception is rethrown as it is, and BalanceSheet keeps any rows added for this
            ' project before the failure.
            Throw
        End Try
    End Sub

End Class
