' Fills the _Last slots 3 through 7 of the consolidated statement of operations, one method per
' dataset, dsProject4_Last to dsProject8_Last, with the slot index always one below the dataset
' number. Each method reads the first table of its dataset and turns each account's debit and
' credit totals into a balance signed by the account's normal side. It appends every nonzero
' account to the shared myDataSetProcessed.BalanceSheet table and sums income and expenses. From
' those sums it sets the slot's net, reserve, after-reserve, after-unrealized and annualized
' values, and adds each to a form-level running total. The totals are only ever added to here, so
' they must be cleared before the slots are processed, and each slot's
' Net_Unrealized_Current_YTD_Balance_Last entry must already be set.
Partial Public Class frmReportStatementOperationConsolidatedLP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds slot 3 from dsProject4_Last. It adds one BalanceSheet row per account with a nonzero
    ''' balance, then derives the slot's net, reserve, after-reserve, after-unrealized and
    ''' annualized figures.
    ''' </summary>
    Private Sub ProcessData4_Last()
        ' The Catch only rethrows with a bare Throw, which keeps the original stack trace. A
        ' failure inside the loop leaves any rows already appended in BalanceSheet while the
        ' slot's figures stay at zero, and no running total changes, because every total is
        ' updated only after the loop finishes.
        Try
            ' These are zeroed first so that an empty table leaves the slot at 0. The reserve slot
            ' is not zeroed here; it is written only when rows exist.
            NetSurplus_Last(3) = 0
            NetSurplus_After_GRF_Last(3) = 0
            NetSurplus_After_Unrealized_Last(3) = 0
            Annualized_Net_Last(3) = 0
            ' Sums are held as Double and converted to Decimal when stored into the slot arrays.
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            With dsProject4_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim total_debit As Double
                        Dim total_credit As Double
                        Dim remark As Double
                        ' debit marks the account's normal side and decides how its balance is
                        ' signed.
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        ' These implicit conversions, like the Boolean one above, throw
                        ' InvalidCastException when the column holds DBNull. That ends the method,
                        ' so every row needs non-null debit, total_debit and total_credit values.
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        remark = 0
                        ' The balance is taken on the normal side. A debit-normal account with 500
                        ' debit and 200 credit gives 300; a credit-normal account with the same
                        ' totals gives -300.
                        If debit = True Then
                            remark = total_debit - total_credit
                        Else
                            remark = total_credit - total_debit
                        End If
                        ' Zero-balance accounts are left off the report and out of the totals.
                        If remark <> 0 Then
                            ' Every slot method appends to this one shared table. Only the level
                            ' names, levels, code and total_amount_last are set, so the row itself
                            ' does not record which slot produced it.
                            Dim newRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow()
                            newRow("gl1_name") = .Rows(i).Item("gl1_name")
                            newRow("gl2_nolevel") = .Rows(i).Item("gl2_nolevel")
                            newRow("gl2_name") = .Rows(i).Item("gl2_name")
                            newRow("gl3_nolevel") = .Rows(i).Item("gl3_nolevel")
                            newRow("gl3_name") = .Rows(i).Item("gl3_name")
                            newRow("gl4_code") = .Rows(i).Item("gl4_code")
                            newRow("gl4_name") = .Rows(i).Item("gl4_name")
                            ' Credit-normal income adds to the total, while debit-normal income
                            ' subtracts and is shown negated. Example: debit-normal income with
                            ' remark 300 lowers income_total by 300 and shows -300.
                            If .Rows(i).Item("gl1_name") = "INCOME" Then
                                If debit = False Then
                                    income_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    income_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            ' This mirrors the income rule: debit-normal expenses add, and
                            ' credit-normal expenses subtract and are shown negated.
                            If .Rows(i).Item("gl1_name") = "EXPENSES" Then
                                ' A negative balance passes straight through. A debit-normal
                                ' expense with 200 debit and 500 credit gives remark -300, which
                                ' lowers expenses_total by 300 and shows -300.
                                If debit = True Then
                                    expenses_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    ' Example: a credit-normal expense with 100 debit and 400
                                    ' credit gives remark 300, which lowers expenses_total by 300
                                    ' and shows -300.
                                    expenses_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            ' A row whose gl1_name is neither INCOME nor EXPENSES is still added,
                            ' with total_amount_last left unset and no effect on the totals.
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow)
                        End If
                    Next
                    ' Example: income of 120,000 less expenses of 70,000 gives a net surplus of
                    ' 50,000. This is added to the grand total whether or not the reserve applies.
                    NetSurplus_Last(3) = income_total - expenses_total
                    ' None of the grand totals is reset in this method. Calling it twice for the
                    ' same data would add slot 3 to each total twice.
                    NetSurplusTotal_Last += NetSurplus_Last(3)
                    ' Any non-empty GRF entry for slot 3 turns the reserve on. The percent is read
                    ' from NumericUpDownGRFPercent at the moment of this call, so a change to the
                    ' control between calls gives the slots different rates.
                    If GRF(3) <> "" Then
                        ' Example: at 10 percent, a net of 50,000 sets aside 5,000. The share
                        ' follows the sign of net, so a loss of 1,000 gives -100 and an
                        ' after-reserve figure of -900.
                        GRF_Current_YTD_Balance_Last(3) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(3)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(3)
                    Else
                        ' Without a reserve flag, this slot adds nothing to the reserve total.
                        GRF_Current_YTD_Balance_Last(3) = 0
                    End If
                    ' With the reserve off, the after-reserve figure equals the net. With it on at
                    ' 10 percent, 50,000 less 5,000 gives 45,000.
                    NetSurplus_After_GRF_Last(3) = NetSurplus_Last(3) - GRF_Current_YTD_Balance_Last(3)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(3)
                    ' Net_Unrealized_Current_YTD_Balance_Last(3) is read here, not computed, so it
                    ' must already hold this slot's value.
                    NetSurplus_After_Unrealized_Last(3) = NetSurplus_After_GRF_Last(3) + Net_Unrealized_Current_YTD_Balance_Last(3)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(3)
                    ' This is built from the after-reserve figure, not the after-unrealized one.
                    ' It is scaled to twelve months, so 45,000 through June gives 90,000.
                    Annualized_Net_Last(3) = (NetSurplus_After_GRF_Last(3) * 12) / Month(DateTimePicker1.Value)
                    ' Like every total in this method, this one is touched only inside the
                    ' row-count check, so an empty table contributes nothing to it.
                    Annualized_Net_Total_Last += Annualized_Net_Last(3)
                End If
            End With
        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ProcessData4_Last, filling slot 4 from dsProject5_Last.
    ''' </summary>
    Private Sub ProcessData5_Last()
        ' Slot 4 is filled from the fifth dataset. Each index 4 below must stay in step with
        ' dsProject5_Last if either one is changed.
        Try
            ' If an earlier call left 2,000 in GRF_Current_YTD_Balance_Last(4) and this table is
            ' now empty, that 2,000 stays, because the reserve slot is assigned only inside the
            ' row check.
            NetSurplus_Last(4) = 0
            NetSurplus_After_GRF_Last(4) = 0
            NetSurplus_After_Unrealized_Last(4) = 0
            Annualized_Net_Last(4) = 0
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            With dsProject5_Last.Tables(0)
                ' An empty table skips everything below. No BalanceSheet rows are added for slot 4
                ' and none of the running totals change.
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim total_debit As Double
                        Dim total_credit As Double
                        Dim remark As Double
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        remark = 0
                        ' Example: 0 debit and 800 credit gives -800 for a debit-normal account
                        ' and 800 for a credit-normal one.
                        If debit = True Then
                            remark = total_debit - total_credit
                        Else
                            remark = total_credit - total_debit
                        End If
                        ' The test is an exact comparison on the Double balance, so only an
                        ' account whose debit and credit totals cancel exactly is dropped.
                        If remark <> 0 Then
                            Dim newRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow()
                            newRow("gl1_name") = .Rows(i).Item("gl1_name")
                            newRow("gl2_nolevel") = .Rows(i).Item("gl2_nolevel")
                            newRow("gl2_name") = .Rows(i).Item("gl2_name")
                            newRow("gl3_nolevel") = .Rows(i).Item("gl3_nolevel")
                            newRow("gl3_name") = .Rows(i).Item("gl3_name")
                            newRow("gl4_code") = .Rows(i).Item("gl4_code")
                            newRow("gl4_name") = .Rows(i).Item("gl4_name")
                            If .Rows(i).Item("gl1_name") = "INCOME" Then
                                If debit = False Then
                                    income_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    ' Debit-normal income with 1,000 debit and 0 credit gives
                                    ' remark 1,000, which lowers income_total by 1,000 and shows
                                    ' -1,000.
                                    income_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            If .Rows(i).Item("gl1_name") = "EXPENSES" Then
                                If debit = True Then
                                    expenses_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    expenses_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow)
                        End If
                    Next
                    NetSurplus_Last(4) = income_total - expenses_total
                    NetSurplusTotal_Last += NetSurplus_Last(4)
                    If GRF(4) <> "" Then
                        ' The reserve share takes its sign from the net. A slot 4 net of 20,000 at
                        ' 5 percent gives 1,000, and a net of -20,000 gives -1,000.
                        GRF_Current_YTD_Balance_Last(4) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(4)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(4)
                    Else
                        GRF_Current_YTD_Balance_Last(4) = 0
                    End If
                    NetSurplus_After_GRF_Last(4) = NetSurplus_Last(4) - GRF_Current_YTD_Balance_Last(4)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(4)
                    ' Net_Unrealized_Current_YTD_Balance_Last(4) must already hold slot 4's value,
                    ' since it is only read here.
                    NetSurplus_After_Unrealized_Last(4) = NetSurplus_After_GRF_Last(4) + Net_Unrealized_Current_YTD_Balance_Last(4)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(4)
                    ' The same month divisor is applied to every slot, so all five annualized
                    ' figures scale by the same factor in one run.
                    Annualized_Net_Last(4) = (NetSurplus_After_GRF_Last(4) * 12) / Month(DateTimePicker1.Value)
                    Annualized_Net_Total_Last += Annualized_Net_Last(4)
                End If
            End With
        Catch ex As Exception
            ' Any earlier assignments and appended rows stay in place when the error leaves this
            ' method.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ProcessData4_Last, filling slot 5 from dsProject6_Last.
    ''' </summary>
    Private Sub ProcessData6_Last()
        ' Slot 5 is fed from dsProject6_Last. Its BalanceSheet rows follow those of any slot
        ' processed earlier, because each call appends to the same table.
        Try
            NetSurplus_Last(5) = 0
            NetSurplus_After_GRF_Last(5) = 0
            NetSurplus_After_Unrealized_Last(5) = 0
            Annualized_Net_Last(5) = 0
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            With dsProject6_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim total_debit As Double
                        Dim total_credit As Double
                        Dim remark As Double
                        ' A True debit column marks the account as debit-normal, and False as
                        ' credit-normal. That choice sets the sign of remark and decides which
                        ' income or expense branch below adds or subtracts.
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        remark = 0
                        If debit = True Then
                            remark = total_debit - total_credit
                        Else
                            remark = total_credit - total_debit
                        End If
                        If remark <> 0 Then
                            Dim newRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow()
                            newRow("gl1_name") = .Rows(i).Item("gl1_name")
                            newRow("gl2_nolevel") = .Rows(i).Item("gl2_nolevel")
                            newRow("gl2_name") = .Rows(i).Item("gl2_name")
                            newRow("gl3_nolevel") = .Rows(i).Item("gl3_nolevel")
                            newRow("gl3_name") = .Rows(i).Item("gl3_name")
                            newRow("gl4_code") = .Rows(i).Item("gl4_code")
                            newRow("gl4_name") = .Rows(i).Item("gl4_name")
                            ' Example: credit-normal income with 0 debit and 1,500 credit gives
                            ' remark 1,500, which raises income_total by 1,500 and shows 1,500.
                            If .Rows(i).Item("gl1_name") = "INCOME" Then
                                If debit = False Then
                                    income_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    income_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            If .Rows(i).Item("gl1_name") = "EXPENSES" Then
                                If debit = True Then
                                    expenses_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    expenses_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow)
                        End If
                    Next
                    ' Example: income of 80,000 and expenses of 95,000 give a slot 5 net of
                    ' -15,000, and that negative amount is added to NetSurplusTotal_Last.
                    NetSurplus_Last(5) = income_total - expenses_total
                    NetSurplusTotal_Last += NetSurplus_Last(5)
                    If GRF(5) <> "" Then
                        ' At 10 percent, the net of -15,000 gives a reserve of -1,500 and an
                        ' after-reserve figure of -13,500.
                        GRF_Current_YTD_Balance_Last(5) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(5)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(5)
                    Else
                        GRF_Current_YTD_Balance_Last(5) = 0
                    End If
                    NetSurplus_After_GRF_Last(5) = NetSurplus_Last(5) - GRF_Current_YTD_Balance_Last(5)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(5)
                    NetSurplus_After_Unrealized_Last(5) = NetSurplus_After_GRF_Last(5) + Net_Unrealized_Current_YTD_Balance_Last(5)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(5)
                    ' Continuing the example, -13,500 through June annualizes to -13,500 × 12 / 6
                    ' = -27,000.
                    Annualized_Net_Last(5) = (NetSurplus_After_GRF_Last(5) * 12) / Month(DateTimePicker1.Value)
                    Annualized_Net_Total_Last += Annualized_Net_Last(5)
                End If
            End With
        Catch ex As Exception
            ' The rethrow leaves slot 5 partly filled if the error came after the loop, for
            ' example after the net was stored but before the annualized value was.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ProcessData4_Last, filling slot 6 from dsProject7_Last.
    ''' </summary>
    Private Sub ProcessData7_Last()
        ' Slot 6 is filled from dsProject7_Last in the same order: zero the slot, sum the rows,
        ' then derive the figures and add them to the totals.
        Try
            NetSurplus_Last(6) = 0
            NetSurplus_After_GRF_Last(6) = 0
            NetSurplus_After_Unrealized_Last(6) = 0
            Annualized_Net_Last(6) = 0
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            With dsProject7_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim total_debit As Double
                        Dim total_credit As Double
                        Dim remark As Double
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        ' An account with equal totals, such as 700 debit and 700 credit, gives
                        ' remark 0 whichever side is normal, and is left out of BalanceSheet.
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        remark = 0
                        If debit = True Then
                            remark = total_debit - total_credit
                        Else
                            remark = total_credit - total_debit
                        End If
                        If remark <> 0 Then
                            Dim newRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow()
                            newRow("gl1_name") = .Rows(i).Item("gl1_name")
                            newRow("gl2_nolevel") = .Rows(i).Item("gl2_nolevel")
                            newRow("gl2_name") = .Rows(i).Item("gl2_name")
                            newRow("gl3_nolevel") = .Rows(i).Item("gl3_nolevel")
                            newRow("gl3_name") = .Rows(i).Item("gl3_name")
                            newRow("gl4_code") = .Rows(i).Item("gl4_code")
                            newRow("gl4_name") = .Rows(i).Item("gl4_name")
                            If .Rows(i).Item("gl1_name") = "INCOME" Then
                                If debit = False Then
                                    income_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    income_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            ' Example: a debit-normal expense with 1,200 debit and 0 credit adds
                            ' 1,200 to expenses_total and shows 1,200.
                            If .Rows(i).Item("gl1_name") = "EXPENSES" Then
                                If debit = True Then
                                    expenses_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    expenses_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow)
                        End If
                    Next
                    NetSurplus_Last(6) = income_total - expenses_total
                    NetSurplusTotal_Last += NetSurplus_Last(6)
                    ' When GRF(6) is empty, the reserve is 0 for slot 6 and
                    ' GRF_Current_YTD_Balance_Total_Last is left unchanged.
                    If GRF(6) <> "" Then
                        GRF_Current_YTD_Balance_Last(6) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(6)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(6)
                    Else
                        GRF_Current_YTD_Balance_Last(6) = 0
                    End If
                    NetSurplus_After_GRF_Last(6) = NetSurplus_Last(6) - GRF_Current_YTD_Balance_Last(6)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(6)
                    ' The unrealized amount is added after the reserve is taken, so the reserve
                    ' percent never applies to it. An after-reserve figure of 45,000 plus 3,000
                    ' unrealized gives 48,000.
                    NetSurplus_After_Unrealized_Last(6) = NetSurplus_After_GRF_Last(6) + Net_Unrealized_Current_YTD_Balance_Last(6)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(6)
                    ' The unrealized amount is left out here. With the figures above, 45,000
                    ' through September annualizes to 60,000, not 64,000.
                    Annualized_Net_Last(6) = (NetSurplus_After_GRF_Last(6) * 12) / Month(DateTimePicker1.Value)
                    Annualized_Net_Total_Last += Annualized_Net_Last(6)
                End If
            End With
        Catch ex As Exception
            ' The rethrow passes the exception on unchanged, so the caller sees the original error
            ' from slot 6.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ProcessData4_Last, filling slot 7 from dsProject8_Last.
    ''' </summary>
    Private Sub ProcessData8_Last()
        ' Slot 7 is the highest index filled in this set, and it is read from dsProject8_Last.
        Try
            NetSurplus_Last(7) = 0
            NetSurplus_After_GRF_Last(7) = 0
            NetSurplus_After_Unrealized_Last(7) = 0
            Annualized_Net_Last(7) = 0
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            ' Only the first table of the dataset is read, and any other tables in dsProject8_Last
            ' are ignored.
            With dsProject8_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim total_debit As Double
                        Dim total_credit As Double
                        Dim remark As Double
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        remark = 0
                        If debit = True Then
                            remark = total_debit - total_credit
                        Else
                            remark = total_credit - total_debit
                        End If
                        ' Only accounts with a nonzero balance add rows, so the number of
                        ' BalanceSheet rows from slot 7 can be smaller than the table's row count.
                        If remark <> 0 Then
                            Dim newRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow()
                            newRow("gl1_name") = .Rows(i).Item("gl1_name")
                            newRow("gl2_nolevel") = .Rows(i).Item("gl2_nolevel")
                            newRow("gl2_name") = .Rows(i).Item("gl2_name")
                            newRow("gl3_nolevel") = .Rows(i).Item("gl3_nolevel")
                            newRow("gl3_name") = .Rows(i).Item("gl3_name")
                            newRow("gl4_code") = .Rows(i).Item("gl4_code")
                            newRow("gl4_name") = .Rows(i).Item("gl4_name")
                            ' A row counts as income only when gl1_name equals "INCOME". Any other
                            ' value leaves it out of income_total.
                            If .Rows(i).Item("gl1_name") = "INCOME" Then
                                If debit = False Then
                                    income_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    income_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            If .Rows(i).Item("gl1_name") = "EXPENSES" Then
                                If debit = True Then
                                    expenses_total += remark
                                    newRow("total_amount_last") = remark
                                Else
                                    expenses_total -= remark
                                    newRow("total_amount_last") = remark * -1
                                End If
                            End If
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow)
                        End If
                    Next
                    NetSurplus_Last(7) = income_total - expenses_total
                    NetSurplusTotal_Last += NetSurplus_Last(7)
                    ' Any non-empty GRF(7) applies the reserve to slot 7. The
                    ' NumericUpDownGRFPercent value is divided by 100, so a setting of 10 means 10
                    ' percent.
                    If GRF(7) <> "" Then
                        GRF_Current_YTD_Balance_Last(7) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(7)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(7)
                    Else
                        GRF_Current_YTD_Balance_Last(7) = 0
                    End If
                    NetSurplus_After_GRF_Last(7) = NetSurplus_Last(7) - GRF_Current_YTD_Balance_Last(7)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(7)
                    ' Net_Unrealized_Current_YTD_Balance_Last(7) must be set before this call.
                    ' Whatever it holds is added to slot 7's after-reserve figure and then to the
                    ' running total.
                    NetSurplus_After_Unrealized_Last(7) = NetSurplus_After_GRF_Last(7) + Net_Unrealized_Current_YTD_Balance_Last(7)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(7)
                    ' The annualized figure is computed from the after-reserve net and the month
                    ' of DateTimePicker1, and nothing else.
                    Annualized_Net_Last(7) = (NetSurplus_After_GRF_Last(7) * 12) / Month(DateTimePicker1.Value)
                    Annualized_Net_Total_Last += Annualized_Net_Last(7)
                End If
            End With
        Catch ex As Exception
            ' Rows already added for slot 7 remain in BalanceSheet when the error leaves this
            ' method.
            Throw
        End Try
    End Sub

End Class
