' Turns per-project ledger rows into lines of myDataSetProcessed.BalanceSheet and into per-project
' surplus figures. Each routine reads table 0 of one project dataset and works out a signed
' balance per account from its debit flag. It appends every nonzero account as a row and nets
' INCOME against EXPENSES into one slot of the NetSurplus arrays. From that net it derives the
' reserve share (only when that slot's GRF entry is filled) and the after-reserve,
' after-unrealized and annualized figures, adding each to form-level running totals. Nothing here
' clears those totals, and the Net_Unrealized arrays and project datasets are read, never set.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportStatementOperationConsolidatedLP
    Inherits System.Windows.Forms.Form

    ' Temp untuk project9

    ' Temp untuk project10

    'last

    Private Sub ProcessData9()
        ' ProcessData9 fills slot 8 of the current-year arrays from dsProject9 and writes into the
        ' project9 column. ProcessData10 repeats the same steps for slot 9. The _Last routines do
        ' the same for slots 0 to 2 of the last-year arrays.
        Try

            ' Set initial value
            NetSurplus(8) = 0
            ' Only these four per-slot figures are cleared. On an empty table they stay zero,
            ' nothing is added to any running total, and GRF_Current_YTD_Balance(8) keeps whatever
            ' it held before.
            NetSurplus_After_GRF(8) = 0
            NetSurplus_After_Unrealized(8) = 0
            Annualized_Net(8) = 0

            ' Variable dipakai untuk memproses data
            Dim sum_credit As Double
            Dim sum_debit As Double
            ' These sums are local to one call, unlike the form-level totals, so each project
            ' starts from zero.
            sum_credit = 0
            sum_debit = 0

            ' Only the first table of the dataset is read. The dataset must be loaded before this
            ' call, or Tables(0) throws and the error is rethrown below.
            Dim dt As DataTable = dsProject9.Tables(0)
            If dt.Rows.Count > 0 Then

                Dim i As Integer
                Dim drVal As DataRow
                Dim total_debit, total_credit, total_amount As Double
                Dim debit As Boolean
                ' Each source row is one account, with its debit flag, its debit and credit
                ' totals, and its names at four levels.
                For i = 0 To dt.Rows.Count - 1

                    ' Ambil data
                    debit = dt.Rows(i).Item("debit")
                    ' A DBNull in debit, total_debit or total_credit fails the conversion and ends
                    ' the routine; the error goes on to RefreshReport, which renders no report.
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")

                    total_amount = 0

                    ' total_amount is the balance on the account's natural side and is positive
                    ' when the balance sits where the flag says. A debit account with 200 debit
                    ' and 20 credit gives 180. A credit account with 500 credit and 100 debit
                    ' gives 400.
                    If debit = True Then
                        ' Debit
                        total_amount = total_debit - total_credit
                    Else
                        ' Kredit
                        total_amount = total_credit - total_debit
                    End If

                    ' Accounts whose debits and credits cancel are dropped entirely, so they
                    ' neither appear as a row nor move the sums.
                    If total_amount <> 0 Then

                        ' NewRow only builds a detached row with the BalanceSheet schema. The row
                        ' joins the table at Rows.Add below, after all its columns are filled.
                        drVal = myDataSetProcessed.BalanceSheet.NewRow
                        drVal.Item("gl1_name") = dt.Rows(i).Item("gl1_name")
                        drVal.Item("gl2_nolevel") = dt.Rows(i).Item("gl2_nolevel")
                        drVal.Item("gl2_name") = dt.Rows(i).Item("gl2_name")
                        drVal.Item("gl3_nolevel") = dt.Rows(i).Item("gl3_nolevel")
                        drVal.Item("gl3_name") = dt.Rows(i).Item("gl3_name")
                        drVal.Item("gl4_code") = dt.Rows(i).Item("gl4_code")
                        drVal.Item("gl4_name") = dt.Rows(i).Item("gl4_name")

                        ' INCOME is summed on the credit side. A credit-natured income account
                        ' adds its balance, 400 in the example above. A debit-flagged income
                        ' account with 300 debit and 50 credit gives 250, which is taken off
                        ' sum_credit and stored as -250.
                        If dt.Rows(i).Item("gl1_name") = "INCOME" Then
                            If debit = False Then
                                sum_credit = sum_credit + total_amount
                                drVal.Item("project9") = total_amount
                                drVal.Item("total_amount") = total_amount
                            Else
                                sum_credit = sum_credit - total_amount
                                drVal.Item("project9") = total_amount * -1
                                drVal.Item("total_amount") = total_amount * -1
                            End If
                        End If

                        ' EXPENSES mirror this on the debit side: debit-flagged accounts add to
                        ' sum_debit, while credit-flagged ones subtract from it and store the
                        ' negated balance.
                        If dt.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If debit = True Then
                                sum_debit = sum_debit + total_amount
                                drVal.Item("project9") = total_amount
                                drVal.Item("total_amount") = total_amount
                            Else
                                sum_debit = sum_debit - total_amount
                                drVal.Item("project9") = total_amount * -1
                                drVal.Item("total_amount") = total_amount * -1
                            End If
                        End If

                        ' A gl1_name other than INCOME or EXPENSES still gets a row carrying only
                        ' the name columns, and it leaves both sums unchanged.
                        myDataSetProcessed.BalanceSheet.Rows.Add(drVal)

                    End If

                Next

                ' Income less expenses: 400 income and no expenses gives 400, and more expenses
                ' than income gives a negative deficit.
                NetSurplus(8) = sum_credit - sum_debit
                ' Running totals across projects are only ever added to here, so calling this
                ' routine twice without clearing them counts the project twice.
                NetSurplusTotal = NetSurplusTotal + NetSurplus(8)

                ' GRF berdasarkan GRF dari worksheet
                If GRF(8) <> "" Then

                    ' Get GRF Percentage first
                    GRF_Current_YTD_Balance(8) = NumericUpDownGRFPercent.Value / 100 * NetSurplus(8)

                    ' Count GRF Total here
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(8)
                Else
                    ' A blank GRF entry means no reserve share, so the after-GRF figure for this
                    ' slot equals its net surplus.
                    GRF_Current_YTD_Balance(8) = 0
                End If

                ' Net Surplus (Deficit) – After GRF
                NetSurplus_After_GRF(8) = NetSurplus(8) - GRF_Current_YTD_Balance(8)

                ' The reserve share is taken regardless of sign. At 10 percent, 400 gives 40 and
                ' an after-GRF of 360, while a deficit of -200 gives -20 and an after-GRF of -180.
                NetSurplus_After_GRF_Total = NetSurplus_After_GRF_Total + NetSurplus_After_GRF(8)

                ' Net Surplus (Deficit) – After Unrealized
                NetSurplus_After_Unrealized(8) = NetSurplus_After_GRF(8) + Net_Unrealized_Current_YTD_Balance(8)

                ' The after-unrealized figure adds the project's unrealized entry, so 360 plus 50
                ' gives 410. The annualized figure below is built from the after-reserve figure,
                ' not this one: 360 through June gives 360 * 12 / 6 = 720.
                NetSurplus_After_Unrealized_Total = NetSurplus_After_Unrealized_Total + NetSurplus_After_Unrealized(8)

                ' Annualized Net Surplus (Deficit)
                Annualized_Net(8) = (NetSurplus_After_GRF(8) * 12) / Month(DateTimePicker1.Value)

                ' Count Annualized_Net_Total here
                Annualized_Net_Total = Annualized_Net_Total + Annualized_Net(8)
            End If

            ' This only drops the local reference; the table stays in dsProject9 for later use.
            dt = Nothing

        Catch ex As Exception
            ' The error goes on to RefreshReport, which shows it and renders no report.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ProcessData9 for slot 9, reading dsProject10 and filling the project10 column.
    ''' Both routines append to the same BalanceSheet table, so an account present in both projects
    ''' yields two separate rows, one per project column.
    ''' </summary>
    Private Sub ProcessData10()
        Try

            ' Set initial value
            NetSurplus(9) = 0
            NetSurplus_After_GRF(9) = 0
            NetSurplus_After_Unrealized(9) = 0
            Annualized_Net(9) = 0

            ' Variable dipakai untuk memproses data
            Dim sum_credit As Double
            Dim sum_debit As Double
            sum_credit = 0
            sum_debit = 0

            ' dsProject10 must be loaded before this call.
            Dim dt As DataTable = dsProject10.Tables(0)
            If dt.Rows.Count > 0 Then

                Dim i As Integer
                Dim drVal As DataRow
                Dim total_debit, total_credit, total_amount As Double
                Dim debit As Boolean
                For i = 0 To dt.Rows.Count - 1

                    ' Ambil data
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")

                    total_amount = 0

                    If debit = True Then
                        ' Debit
                        total_amount = total_debit - total_credit
                    Else
                        ' Kredit
                        total_amount = total_credit - total_debit
                    End If

                    If total_amount <> 0 Then

                        drVal = myDataSetProcessed.BalanceSheet.NewRow
                        drVal.Item("gl1_name") = dt.Rows(i).Item("gl1_name")
                        drVal.Item("gl2_nolevel") = dt.Rows(i).Item("gl2_nolevel")
                        drVal.Item("gl2_name") = dt.Rows(i).Item("gl2_name")
                        drVal.Item("gl3_nolevel") = dt.Rows(i).Item("gl3_nolevel")
                        drVal.Item("gl3_name") = dt.Rows(i).Item("gl3_name")
                        drVal.Item("gl4_code") = dt.Rows(i).Item("gl4_code")
                        drVal.Item("gl4_name") = dt.Rows(i).Item("gl4_name")

                        ' project10 and total_amount get the same signed value, so total_amount on
                        ' each row holds only this project's share and is not summed with other
                        ' projects here.
                        If dt.Rows(i).Item("gl1_name") = "INCOME" Then
                            If debit = False Then
                                sum_credit = sum_credit + total_amount
                                drVal.Item("project10") = total_amount
                                drVal.Item("total_amount") = total_amount
                            Else
                                sum_credit = sum_credit - total_amount
                                drVal.Item("project10") = total_amount * -1
                                drVal.Item("total_amount") = total_amount * -1
                            End If
                        End If

                        If dt.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If debit = True Then
                                sum_debit = sum_debit + total_amount
                                drVal.Item("project10") = total_amount
                                drVal.Item("total_amount") = total_amount
                            Else
                                sum_debit = sum_debit - total_amount
                                drVal.Item("project10") = total_amount * -1
                                drVal.Item("total_amount") = total_amount * -1
                            End If
                        End If

                        myDataSetProcessed.BalanceSheet.Rows.Add(drVal)

                    End If

                Next


                ' Slot 9 of every shared array belongs to this project, and the GRF(9) test below
                ' uses the matching slot.
                NetSurplus(9) = sum_credit - sum_debit
                NetSurplusTotal = NetSurplusTotal + NetSurplus(9)

                ' GRF berdasarkan GRF dari worksheet
                If GRF(9) <> "" Then

                    ' Get GRF Percentage first
                    GRF_Current_YTD_Balance(9) = NumericUpDownGRFPercent.Value / 100 * NetSurplus(9)

                    ' Count GRF Total here
                    GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(9)
                Else
                    GRF_Current_YTD_Balance(9) = 0
                End If

                ' Net Surplus (Deficit) – After GRF
                NetSurplus_After_GRF(9) = NetSurplus(9) - GRF_Current_YTD_Balance(9)

                NetSurplus_After_GRF_Total = NetSurplus_After_GRF_Total + NetSurplus_After_GRF(9)

                ' Net Surplus (Deficit) – After Unrealized
                NetSurplus_After_Unrealized(9) = NetSurplus_After_GRF(9) + Net_Unrealized_Current_YTD_Balance(9)

                NetSurplus_After_Unrealized_Total = NetSurplus_After_Unrealized_Total + NetSurplus_After_Unrealized(9)

                ' Annualized Net Surplus (Deficit)
                Annualized_Net(9) = (NetSurplus_After_GRF(9) * 12) / Month(DateTimePicker1.Value)

                ' Count Annualized_Net_Total here
                Annualized_Net_Total = Annualized_Net_Total + Annualized_Net(9)
            End If

            dt = Nothing

        Catch ex As Exception
            ' As in ProcessData9, the error goes on to RefreshReport.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Last-year pass for slot 0. It reads dsProject1_Last and writes the signed balance only to
    ''' total_amount_last, with no per-project column. It adds into the _Last arrays and totals,
    ''' leaving the current-year figures untouched.
    ''' </summary>
    Private Sub ProcessData_Last()
        Try

            ' Set initial value
            NetSurplus_Last(0) = 0
            NetSurplus_After_GRF_Last(0) = 0
            NetSurplus_After_Unrealized_Last(0) = 0
            Annualized_Net_Last(0) = 0

            ' Variable dipakai untuk memproses data
            Dim sum_credit As Double
            Dim sum_debit As Double
            sum_credit = 0
            sum_debit = 0

            ' dsProject1_Last must be loaded beforehand. As above, an empty table leaves this slot
            ' at zero and adds nothing to the last-year totals.
            Dim dt As DataTable = dsProject1_Last.Tables(0)
            If dt.Rows.Count > 0 Then

                Dim i As Integer
                Dim drVal As DataRow
                Dim total_debit, total_credit, total_amount As Double
                Dim debit As Boolean
                For i = 0 To dt.Rows.Count - 1

                    ' Ambil data
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")

                    total_amount = 0

                    If debit = True Then
                        ' Debit
                        total_amount = total_debit - total_credit
                    Else
                        ' Kredit
                        total_amount = total_credit - total_debit
                    End If

                    If total_amount <> 0 Then

                        drVal = myDataSetProcessed.BalanceSheet.NewRow
                        drVal.Item("gl1_name") = dt.Rows(i).Item("gl1_name")
                        drVal.Item("gl2_nolevel") = dt.Rows(i).Item("gl2_nolevel")
                        drVal.Item("gl2_name") = dt.Rows(i).Item("gl2_name")
                        drVal.Item("gl3_nolevel") = dt.Rows(i).Item("gl3_nolevel")
                        drVal.Item("gl3_name") = dt.Rows(i).Item("gl3_name")
                        drVal.Item("gl4_code") = dt.Rows(i).Item("gl4_code")
                        drVal.Item("gl4_name") = dt.Rows(i).Item("gl4_name")

                        If dt.Rows(i).Item("gl1_name") = "INCOME" Then
                            If debit = False Then
                                sum_credit = sum_credit + total_amount
                                ' total_amount is not set on these rows. They stand beside the
                                ' current-year rows as separate lines rather than filling a column
                                ' of an existing row.
                                drVal.Item("total_amount_last") = total_amount
                            Else
                                sum_credit = sum_credit - total_amount
                                drVal.Item("total_amount_last") = total_amount * -1
                            End If
                        End If

                        If dt.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If debit = True Then
                                sum_debit = sum_debit + total_amount
                                drVal.Item("total_amount_last") = total_amount
                            Else
                                sum_debit = sum_debit - total_amount
                                drVal.Item("total_amount_last") = total_amount * -1
                            End If
                        End If

                        myDataSetProcessed.BalanceSheet.Rows.Add(drVal)

                    End If

                Next

                NetSurplus_Last(0) = sum_credit - sum_debit
                ' Last-year totals are kept apart from NetSurplusTotal and are likewise only added
                ' to, never reset here.
                NetSurplusTotal_Last = NetSurplusTotal_Last + NetSurplus_Last(0)

                ' GRF berdasarkan GRF dari worksheet
                If GRF(0) <> "" Then

                    ' Get GRF Percentage first
                    GRF_Current_YTD_Balance_Last(0) = NumericUpDownGRFPercent.Value / 100 * NetSurplus_Last(0)

                    ' Count GRF Total here
                    GRF_Current_YTD_Balance_Total_Last = GRF_Current_YTD_Balance_Total_Last + GRF_Current_YTD_Balance_Last(0)
                Else
                    ' The reserve switch is the GRF array that the current-year routines also
                    ' consult, applied with the same NumericUpDownGRFPercent value. Last-year
                    ' reserve therefore follows the current settings on the form.
                    GRF_Current_YTD_Balance_Last(0) = 0
                End If

                ' Net Surplus (Deficit) – After GRF
                NetSurplus_After_GRF_Last(0) = NetSurplus_Last(0) - GRF_Current_YTD_Balance_Last(0)

                ' The after-unrealized step below adds Net_Unrealized_Current_YTD_Balance_Last(0),
                ' which must already be filled because it is only read here.
                NetSurplus_After_GRF_Total_Last = NetSurplus_After_GRF_Total_Last + NetSurplus_After_GRF_Last(0)

                ' Net Surplus (Deficit) – After Unrealized
                NetSurplus_After_Unrealized_Last(0) = NetSurplus_After_GRF_Last(0) + Net_Unrealized_Current_YTD_Balance_Last(0)

                ' Month of DateTimePicker1 is 1 to 12, so the annualizing division never hits
                ' zero. Last-year figures are scaled by the same picked month: an after-GRF of 360
                ' becomes 4320 in January and stays 360 in December.
                NetSurplus_After_Unrealized_Total_Last = NetSurplus_After_Unrealized_Total_Last + NetSurplus_After_Unrealized_Last(0)

                ' Annualized Net Surplus (Deficit)
                Annualized_Net_Last(0) = (NetSurplus_After_GRF_Last(0) * 12) / Month(DateTimePicker1.Value)

                ' Count Annualized_Net_Total here
                Annualized_Net_Total_Last = Annualized_Net_Total_Last + Annualized_Net_Last(0)
            End If

            ' Drops the local reference only; dsProject1_Last keeps its table.
            dt = Nothing

        Catch ex As Exception
            ' Rethrows the same exception with its original stack trace. Any rows appended before
            ' the failure stay in BalanceSheet, and this slot may hold partial figures.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Slot 1 of the last-year arrays, read from dsProject2_Last; otherwise identical to
    ''' ProcessData_Last.
    ''' </summary>
    Private Sub ProcessData2_Last()
        Try

            ' Set initial value
            NetSurplus_Last(1) = 0
            NetSurplus_After_GRF_Last(1) = 0
            NetSurplus_After_Unrealized_Last(1) = 0
            Annualized_Net_Last(1) = 0

            ' Variable dipakai untuk memproses data
            Dim sum_credit As Double
            Dim sum_debit As Double
            sum_credit = 0
            sum_debit = 0

            Dim dt As DataTable = dsProject2_Last.Tables(0)
            If dt.Rows.Count > 0 Then

                Dim i As Integer
                Dim drVal As DataRow
                Dim total_debit, total_credit, total_amount As Double
                Dim debit As Boolean
                For i = 0 To dt.Rows.Count - 1

                    ' Ambil data
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")

                    total_amount = 0

                    If debit = True Then
                        ' Debit
                        total_amount = total_debit - total_credit
                    Else
                        ' Kredit
                        total_amount = total_credit - total_debit
                    End If

                    If total_amount <> 0 Then

                        drVal = myDataSetProcessed.BalanceSheet.NewRow
                        drVal.Item("gl1_name") = dt.Rows(i).Item("gl1_name")
                        drVal.Item("gl2_nolevel") = dt.Rows(i).Item("gl2_nolevel")
                        drVal.Item("gl2_name") = dt.Rows(i).Item("gl2_name")
                        drVal.Item("gl3_nolevel") = dt.Rows(i).Item("gl3_nolevel")
                        drVal.Item("gl3_name") = dt.Rows(i).Item("gl3_name")
                        drVal.Item("gl4_code") = dt.Rows(i).Item("gl4_code")
                        drVal.Item("gl4_name") = dt.Rows(i).Item("gl4_name")

                        If dt.Rows(i).Item("gl1_name") = "INCOME" Then
                            If debit = False Then
                                sum_credit = sum_credit + total_amount
                                drVal.Item("total_amount_last") = total_amount
                            Else
                                ' Same sign rule as the current-year routines: a debit-flagged
                                ' income account's balance reduces last-year income and is stored
                                ' negated.
                                sum_credit = sum_credit - total_amount
                                drVal.Item("total_amount_last") = total_amount * -1
                            End If
                        End If

                        If dt.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If debit = True Then
                                sum_debit = sum_debit + total_amount
                                drVal.Item("total_amount_last") = total_amount
                            Else
                                sum_debit = sum_debit - total_amount
                                drVal.Item("total_amount_last") = total_amount * -1
                            End If
                        End If

                        myDataSetProcessed.BalanceSheet.Rows.Add(drVal)

                    End If

                Next

                NetSurplus_Last(1) = sum_credit - sum_debit
                NetSurplusTotal_Last = NetSurplusTotal_Last + NetSurplus_Last(1)

                ' GRF berdasarkan GRF dari worksheet
                If GRF(1) <> "" Then

                    ' Get GRF Percentage first
                    GRF_Current_YTD_Balance_Last(1) = NumericUpDownGRFPercent.Value / 100 * NetSurplus_Last(1)

                    ' Count GRF Total here
                    GRF_Current_YTD_Balance_Total_Last = GRF_Current_YTD_Balance_Total_Last + GRF_Current_YTD_Balance_Last(1)
                Else
                    GRF_Current_YTD_Balance_Last(1) = 0
                End If

                ' Net Surplus (Deficit) – After GRF
                NetSurplus_After_GRF_Last(1) = NetSurplus_Last(1) - GRF_Current_YTD_Balance_Last(1)

                NetSurplus_After_GRF_Total_Last = NetSurplus_After_GRF_Total_Last + NetSurplus_After_GRF_Last(1)

                ' Net Surplus (Deficit) – After Unrealized
                NetSurplus_After_Unrealized_Last(1) = NetSurplus_After_GRF_Last(1) + Net_Unrealized_Current_YTD_Balance_Last(1)

                ' Each last-year routine moves these totals on by its own slot's figures, so their
                ' value depends on which of the routines have run.
                NetSurplus_After_Unrealized_Total_Last = NetSurplus_After_Unrealized_Total_Last + NetSurplus_After_Unrealized_Last(1)

                ' Annualized Net Surplus (Deficit)
                Annualized_Net_Last(1) = (NetSurplus_After_GRF_Last(1) * 12) / Month(DateTimePicker1.Value)

                ' Count Annualized_Net_Total here
                Annualized_Net_Total_Last = Annualized_Net_Total_Last + Annualized_Net_Last(1)
            End If

            dt = Nothing

        Catch ex As Exception
            ' Rethrown unchanged, as in ProcessData_Last.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Slot 2 of the last-year arrays, read from dsProject3_Last. Its figures go into the same
    ''' last-year totals as slots 0 and 1.
    ''' </summary>
    Private Sub ProcessData3_Last()
        Try

            ' Set initial value
            NetSurplus_Last(2) = 0
            NetSurplus_After_GRF_Last(2) = 0
            NetSurplus_After_Unrealized_Last(2) = 0
            Annualized_Net_Last(2) = 0

            ' Variable dipakai untuk memproses data
            Dim sum_credit As Double
            Dim sum_debit As Double
            sum_credit = 0
            sum_debit = 0

            ' dsProject3_Last must be loaded before this call.
            Dim dt As DataTable = dsProject3_Last.Tables(0)
            If dt.Rows.Count > 0 Then

                Dim i As Integer
                Dim drVal As DataRow
                Dim total_debit, total_credit, total_amount As Double
                Dim debit As Boolean
                For i = 0 To dt.Rows.Count - 1

                    ' Ambil data
                    debit = dt.Rows(i).Item("debit")
                    total_debit = dt.Rows(i).Item("total_debit")
                    total_credit = dt.Rows(i).Item("total_credit")

                    total_amount = 0

                    If debit = True Then
                        ' Debit
                        total_amount = total_debit - total_credit
                    Else
                        ' Kredit
                        total_amount = total_credit - total_debit
                    End If

                    If total_amount <> 0 Then

                        drVal = myDataSetProcessed.BalanceSheet.NewRow
                        drVal.Item("gl1_name") = dt.Rows(i).Item("gl1_name")
                        drVal.Item("gl2_nolevel") = dt.Rows(i).Item("gl2_nolevel")
                        drVal.Item("gl2_name") = dt.Rows(i).Item("gl2_name")
                        drVal.Item("gl3_nolevel") = dt.Rows(i).Item("gl3_nolevel")
                        drVal.Item("gl3_name") = dt.Rows(i).Item("gl3_name")
                        drVal.Item("gl4_code") = dt.Rows(i).Item("gl4_code")
                        drVal.Item("gl4_name") = dt.Rows(i).Item("gl4_name")

                        If dt.Rows(i).Item("gl1_name") = "INCOME" Then
                            If debit = False Then
                                sum_credit = sum_credit + total_amount
                                drVal.Item("total_amount_last") = total_amount
                            Else
                                sum_credit = sum_credit - total_amount
                                drVal.Item("total_amount_last") = total_amount * -1
                            End If
                        End If

                        If dt.Rows(i).Item("gl1_name") = "EXPENSES" Then
                            If debit = True Then
                                sum_debit = sum_debit + total_amount
                                drVal.Item("total_amount_last") = total_amount
                            Else
                                sum_debit = sum_debit - total_amount
                                drVal.Item("total_amount_last") = total_amount * -1
                            End If
                        End If

                        ' Rows are appended, never merged, so running this routine again without
                        ' clearing BalanceSheet duplicates every nonzero account.
                        myDataSetProcessed.BalanceSheet.Rows.Add(drVal)

                    End If

                Next

                NetSurplus_Last(2) = sum_credit - sum_debit
                NetSurplusTotal_Last = NetSurplusTotal_Last + NetSurplus_Last(2)

                ' GRF berdasarkan GRF dari worksheet
                If GRF(2) <> "" Then

                    ' Get GRF Percentage first
                    GRF_Current_YTD_Balance_Last(2) = NumericUpDownGRFPercent.Value / 100 * NetSurplus_Last(2)

                    ' Count GRF Total here
                    GRF_Current_YTD_Balance_Total_Last = GRF_Current_YTD_Balance_Total_Last + GRF_Current_YTD_Balance_Last(2)
                Else
                    GRF_Current_YTD_Balance_Last(2) = 0
                End If

                ' Net Surplus (Deficit) – After GRF
                NetSurplus_After_GRF_Last(2) = NetSurplus_Last(2) - GRF_Current_YTD_Balance_Last(2)

                ' With a blank GRF(2) the reserve share is zero, so this adds the full last-year
                ' net surplus of slot 2.
                NetSurplus_After_GRF_Total_Last = NetSurplus_After_GRF_Total_Last + NetSurplus_After_GRF_Last(2)

                ' Net Surplus (Deficit) – After Unrealized
                NetSurplus_After_Unrealized_Last(2) = NetSurplus_After_GRF_Last(2) + Net_Unrealized_Current_YTD_Balance_Last(2)

                NetSurplus_After_Unrealized_Total_Last = NetSurplus_After_Unrealized_Total_Last + NetSurplus_After_Unrealized_Last(2)

                ' Annualized Net Surplus (Deficit)
                Annualized_Net_Last(2) = (NetSurplus_After_GRF_Last(2) * 12) / Month(DateTimePicker1.Value)

                ' Count Annualized_Net_Total here
                Annualized_Net_Total_Last = Annualized_Net_Total_Last + Annualized_Net_Last(2)
            End If

            dt = Nothing

        Catch ex As Exception
            ' A failure after some rows were added leaves those rows in BalanceSheet and the
            ' partial sums in the last-year totals.
            Throw
        End Try
    End Sub

End Class
