' Supports the consolidated statement form. On load it binds the shared command, and its buttons
' open the printing and signatory setup dialogs. It fills up to ten project slots with ids, column
' headings and per-slot settings, and it sums a project's account balance year to date for a
' chosen year. The prior-period routines for slots 8 and 9 turn rows from dsProject9_Last and
' dsProject10_Last into BalanceSheet rows and per-slot figures. All of this works on form-level
' arrays indexed 0 to 9 that RefreshReport reads. So Fill_Project and Get_Project_Values must run
' before any slot is processed, and the _Last unrealized balances must be filled before
' ProcessData9_Last and ProcessData10_Last read them.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportStatementOperationConsolidatedLP

    Private Sub frmReportStatementOperationConsolidatedLP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared command is bound to the form's connection once, at load. The 600-second
        ' timeout lets long report queries finish instead of timing out.
        myCommand.Connection = myConn
        myCommand.CommandTimeout = 600
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' RefreshReport passes this same key pair to GetPrintingValues, so the settings saved in
        ' this dialog are the ones the report reads.
        fPrintingSetup.document_type_pass = "FINANCIAL CONDITION"
        fPrintingSetup.description_pass = "BALANCE SHEET"
        fPrintingSetup.ShowDialog()
    End Sub

    Private Sub ButtonSignatoriesSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSignatoriesSetup.Click
        ' RefreshReport passes the same key to GetSignatoriesValues, so signatories saved here are
        ' the ones printed.
        fSignatories.document_pass = "FINANCIAL CONDITION"
        fSignatories.ShowDialog()
    End Sub

    ''' <summary>
    ''' Projects in id order fill the ten slots: project_id_array and the column headings.
    ''' </summary>
    Private Sub Fill_Project()
        Try
            ' Every slot is cleared first. With fewer than ten projects, the unused slots then
            ' hold 0 and an empty heading instead of values from a previous run.
            For i As Integer = 0 To 9
                project_id_array(i) = 0
                ProjectNameHeader(i) = ""
            Next
            Dim dt As New DataTable
            ReportFill(dt, "SELECT idproject, project_name FROM project ORDER BY idproject ASC")
            ' Math.Min caps the loop at ten rows, so any project past the tenth gets no slot. With
            ' three projects, k runs 0 to 2 and slots 3 to 9 stay cleared. With no rows, the loop
            ' does not run.
            For k As Integer = 0 To Math.Min(dt.Rows.Count, 10) - 1
                project_id_array(k) = CInt(dt.Rows(k)("idproject"))
                ProjectNameHeader(k) = dt.Rows(k)("project_name").ToString
            Next
        Catch ex As Exception
            ' On failure the message is shown and the slots keep whatever was written so far. The
            ' caller carries on.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the GRF/Unrealized Gain Setup (frmGRFSetup) for slot i: whether project i+1 is
    ''' included, its GRF account and its net unrealized account.
    ''' </summary>
    Private Sub Get_Project_Values()
        For i As Integer = 0 To 9
            ' Setting keys are 1-based, so slot 0 reads "report_consolidated_included_1".
            ' Appending "" turns a missing value into an empty string. Only a stored "1" makes a
            ' slot included, and it is stored as the text "True" or "False".
            Project_Included(i) = If((GetVariableValues("report_consolidated_included_" & (i + 1).ToString) & "") = "1", "True", "False")
            GRF(i) = GetVariableValues("report_consolidated_grf_" & (i + 1).ToString) & ""
            Unrealized(i) = GetVariableValues("report_consolidated_net_" & (i + 1).ToString) & ""
        Next
    End Sub

    ''' <summary>
    ''' Year-to-date balance (credits less debits, January 1 to the end of the picked month) of the
    ''' project's net unrealized account.
    ''' </summary>
    Private Function Get_Net_Unrealized_Balance(ByVal project_id As Integer, ByVal idgl4 As String) As Decimal
        ' The year comes from the picked date. The month range is chosen inside
        ' Get_Net_Unrealized_YTD.
        Return Get_Net_Unrealized_YTD(project_id, idgl4, Year(DateTimePicker1.Value))
    End Function

    Private Function Get_Net_Unrealized_Balance_Last(ByVal project_id As Integer, ByVal idgl4 As String) As Decimal
        ' The prior year uses the same month range. A picked date in March 2024 covers January 1
        ' to March 31, 2023.
        Return Get_Net_Unrealized_YTD(project_id, idgl4, Year(DateTimePicker1.Value) - 1)
    End Function

    Private Function Get_Net_Unrealized_YTD(ByVal project_id As Integer, ByVal idgl4 As String, ByVal y As Integer) As Decimal
        Get_Net_Unrealized_YTD = 0
        ' An empty or missing account sends no query, and the result is 0.
        If idgl4 Is Nothing OrElse idgl4 = "" Then Exit Function
        Try
            ' The month always comes from the picker, even for the prior year, so both periods
            ' span the same months.
            Dim m As Integer = Month(DateTimePicker1.Value)
            Dim dt As New DataTable
            ' DaysInMonth gives the last day, for example 29 for February 2024 and 28 for February
            ' 2023. Only posted, non-cancelled transactions of this project and account count.
            ' IFNULL turns a sum over no matching rows into 0.
            ReportFill(dt, "SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) AS balance FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran" &
                " WHERE t.idproject=@idproject AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' AND t.doc_date BETWEEN @date_from AND @date_to",
                "@idproject", project_id, "@idgl4", idgl4, "@date_from", New Date(y, 1, 1), "@date_to", New Date(y, m, Date.DaysInMonth(y, m)))
            ' On a query error the message is shown and the function returns 0.
            If dt.Rows.Count > 0 Then Get_Net_Unrealized_YTD = CDec(dt.Rows(0)("balance"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same steps as ProcessData4_Last, filling slot 8 from dsProject9_Last.
    ''' </summary>
    Private Sub ProcessData9_Last()
        Try
            ' The slot's outputs are zeroed first, so an empty table leaves zeros rather than a
            ' previous run's figures.
            NetSurplus_Last(8) = 0
            NetSurplus_After_GRF_Last(8) = 0
            NetSurplus_After_Unrealized_Last(8) = 0
            Annualized_Net_Last(8) = 0
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            With dsProject9_Last.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim total_debit As Double
                        Dim total_credit As Double
                        Dim remark As Double
                        ' The debit flag picks the side the balance is measured on. With debits
                        ' 500 and credits 200, a debit-flagged row gives 300 and a credit-flagged
                        ' row gives -300.
                        Dim debit As Boolean = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")
                        remark = 0
                        If debit = True Then
                            remark = total_debit - total_credit
                        Else
                            remark = total_credit - total_debit
                        End If
                        ' Rows that net to zero add no BalanceSheet row and do not touch the
                        ' totals.
                        If remark <> 0 Then
                            Dim newRow As DataRow = myDataSetProcessed.BalanceSheet.NewRow()
                            newRow("gl1_name") = .Rows(i).Item("gl1_name")
                            newRow("gl2_nolevel") = .Rows(i).Item("gl2_nolevel")
                            newRow("gl2_name") = .Rows(i).Item("gl2_name")
                            newRow("gl3_nolevel") = .Rows(i).Item("gl3_nolevel")
                            newRow("gl3_name") = .Rows(i).Item("gl3_name")
                            newRow("gl4_code") = .Rows(i).Item("gl4_code")
                            newRow("gl4_name") = .Rows(i).Item("gl4_name")
                            ' For INCOME, a credit-flagged row adds its balance and a
                            ' debit-flagged row subtracts it and shows it negated. A debit-flagged
                            ' row with debits 100 and credits 0 lowers income_total by 100 and
                            ' shows -100. Rows under any other gl1_name are still added, but with
                            ' no amount.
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
                            ' Rows go into the same BalanceSheet table that the current-period
                            ' routines fill. This pass writes only total_amount_last.
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow)
                        End If
                    Next
                    ' Per-slot figures are computed only when the table has rows. Each is also
                    ' added to a form-level _Last total, which RefreshReport zeroes before each
                    ' run.
                    NetSurplus_Last(8) = income_total - expenses_total
                    NetSurplusTotal_Last += NetSurplus_Last(8)
                    If GRF(8) <> "" Then
                        ' With a percentage of 10 and a net surplus of 50,000, this gives 5,000. A
                        ' slot with no GRF account gets 0 and adds nothing to the total.
                        GRF_Current_YTD_Balance_Last(8) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(8)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(8)
                    Else
                        GRF_Current_YTD_Balance_Last(8) = 0
                    End If
                    NetSurplus_After_GRF_Last(8) = NetSurplus_Last(8) - GRF_Current_YTD_Balance_Last(8)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(8)
                    ' This reads the slot's prior-period unrealized balance, which RefreshReport
                    ' computes before calling this routine.
                    NetSurplus_After_Unrealized_Last(8) = NetSurplus_After_GRF_Last(8) + Net_Unrealized_Current_YTD_Balance_Last(8)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(8)
                    ' The result scales to twelve months using the picked month, which is always 1
                    ' to 12. For example, 45,000 with month 3 gives 45,000 × 12 / 3 = 180,000.
                    Annualized_Net_Last(8) = (NetSurplus_After_GRF_Last(8) * 12) / Month(DateTimePicker1.Value)
                    Annualized_Net_Total_Last += Annualized_Net_Last(8)
                End If
            End With
        Catch ex As Exception
            ' The error is rethrown so that RefreshReport's handler shows the message and restores
            ' the cursor.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ProcessData4_Last, filling slot 9 from dsProject10_Last.
    ''' </summary>
    Private Sub ProcessData10_Last()
        Try
            ' Slot 9 is the last slot. It is reset the same way as slot 8.
            NetSurplus_Last(9) = 0
            NetSurplus_After_GRF_Last(9) = 0
            NetSurplus_After_Unrealized_Last(9) = 0
            Annualized_Net_Last(9) = 0
            Dim income_total As Double = 0
            Dim expenses_total As Double = 0
            With dsProject10_Last.Tables(0)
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
                    ' Both totals are already signed by the flag rules above, so income 80,000 and
                    ' expenses 60,000 give 20,000.
                    NetSurplus_Last(9) = income_total - expenses_total
                    NetSurplusTotal_Last += NetSurplus_Last(9)
                    If GRF(9) <> "" Then
                        GRF_Current_YTD_Balance_Last(9) = (NumericUpDownGRFPercent.Value / 100) * NetSurplus_Last(9)
                        GRF_Current_YTD_Balance_Total_Last += GRF_Current_YTD_Balance_Last(9)
                    Else
                        GRF_Current_YTD_Balance_Last(9) = 0
                    End If
                    NetSurplus_After_GRF_Last(9) = NetSurplus_Last(9) - GRF_Current_YTD_Balance_Last(9)
                    NetSurplus_After_GRF_Total_Last += NetSurplus_After_GRF_Last(9)
                    NetSurplus_After_Unrealized_Last(9) = NetSurplus_After_GRF_Last(9) + Net_Unrealized_Current_YTD_Balance_Last(9)
                    NetSurplus_After_Unrealized_Total_Last += NetSurplus_After_Unrealized_Last(9)
                    ' This uses the same picked month as slot 8, so all slots are annualized on
                    ' the same base.
                    Annualized_Net_Last(9) = (NetSurplus_After_GRF_Last(9) * 12) / Month(DateTimePicker1.Value)
                    Annualized_Net_Total_Last += Annualized_Net_Last(9)
                End If
            End With
        Catch ex As Exception
            ' As in slot 8, the error goes up to RefreshReport's handler.
            Throw
        End Try
    End Sub

End Class
