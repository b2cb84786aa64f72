' Builds and edits the billing run for one transaction: one trandet_billing row per client with
' open loans or accounts, plus that row's billing-detail lines. UpdateBillingList loops over the
' selected clients. For each one, Check_Loan_Fixed decides whether the client is billed, and the
' priority table decides which loan or account lines Create_Loan_Billing and
' Create_Account_Billing add. The header grid dgvTranDet drives the detail grid
' DataGridViewBillDetails through ShowSelectedRowsBillingDetail. Every detail edit follows the
' same sequence: save the details, run RefreshTotals_BillingDetail, then copy
' TextBoxTotalBillingPerClient into the header's total_bill and save the header.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    '
    ' 
    ' 
    '
    '
    '

    '
    Private Sub UpdateBillingList()
        ' One command object is reused for the client select, each header insert and each total
        ' update, so its parameters are cleared before each new statement.
        Dim cmd As New MySqlCommand
        Try
            ' The method exits only when the user is neither admin nor holds AddRight. Each Exit
            ' Sub inside the Try still runs the Finally block, so lblStatus ends as "Done." and
            ' the panel is re-enabled even on an early exit.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If IDTran = 0 Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            ' Nothing is written to the database until the user answers Yes here.
            If MsgBox("Creating billing list. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            '
            Cursor = Cursors.WaitCursor
            lblStatus.Text = "Creating billing list..."
            Application.DoEvents()
            '
            cmd.Connection = myConn
            ' The sort order controls the order of the trandet_billing inserts, so it also
            ' controls the order of the header rows they create.
            Dim sqlsort As String = ""
            If RadioButtonSortCode.Checked Then
                sqlsort = "ORDER BY c.client_code "
            Else
                sqlsort = "ORDER BY c.account_name "
            End If
            ' With "all groups" unchecked, only clients in the chosen group area are billed, bound
            ' through @idgroup_area. The parameter is dropped by the first Parameters.Clear in the
            ' loop, once the select has run.
            Dim sqlwhere As String = ""
            If CheckBoxAllGroup.Checked = False Then
                sqlwhere = "WHERE c.idgroup_area=@idgroup_area "
                cmd.Parameters.AddWithValue("@idgroup_area", ComboBoxGroup_Area.SelectedValue)
            End If
            ' Both fragments end in a space, so they can be joined directly to the base SELECT.
            cmd.CommandText = "SELECT c.idclient,c.idproject,c.client_code,c.account_name FROM client c " & sqlwhere & sqlsort
            '
            myDataSetClientBilling.Clear()
            myAdapterClientBilling.SelectCommand = cmd
            ' The dataset is cleared just before the fill, so clients from an earlier run do not
            ' pile up in the "clientbilling" table that Tables(0) reads.
            myAdapterClientBilling.Fill(myDataSetClientBilling, "clientbilling")
            Dim mydatatable As DataTable = myDataSetClientBilling.Tables(0)
            If mydatatable.Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim progcount As Integer = 0
                Dim iTotal As Integer = mydatatable.Rows.Count
                Dim amount_ftotal_index As Double = 0
                Dim idclient, sched As String
                Dim account_name, client_code As String
                '
                TableLayoutPanel1.Enabled = False
                ' TableLayoutPanel1 is disabled so its controls cannot be clicked while
                ' Application.DoEvents pumps messages during the loop. Finally turns it back on.
                For i = 0 To mydatatable.Rows.Count - 1
                    ' The running total is reset for each client, because it becomes that client's
                    ' total_bill.
                    amount_ftotal_index = 0
                    idclient = mydatatable.Rows(i).Item("idclient").ToString
                    client_code = mydatatable.Rows(i).Item("client_code").ToString
                    account_name = mydatatable.Rows(i).Item("account_name").ToString
                    ' check loan billing
                    '-----------------------------
                    If Check_Loan_Fixed(idclient) = True Then
                        ' A header row is inserted only for clients that Check_Loan_Fixed reports
                        ' as having a qualifying loan or account. GetLastID then supplies the new
                        ' row's id (sched), which every detail line and the later total update use
                        ' as the key.
                        cmd.Parameters.Clear()
                        cmd.CommandText = "INSERT INTO trandet_billing SET idtran=@idtran,idclient=@idclient"
                        cmd.Parameters.AddWithValue("@idtran", IDTran)
                        cmd.Parameters.AddWithValue("@idclient", idclient)
                        cmd.ExecuteNonQuery()
                        sched = GetLastID()
                        '
                        If myDataSetPriority.Tables(0).Rows.Count > 0 Then
                            ' Priority rows are read in table order. A row with idgl4 set bills
                            ' one account GL through Create_Account_Billing. A row with a null
                            ' idgl4 starts a loan group.
                            For ix As Integer = 0 To myDataSetPriority.Tables(0).Rows.Count - 1
                                If IsDBNull(myDataSetPriority.Tables(0).Rows(ix).Item("idgl4")) Then
                                    Dim pri1, pri2, pri3 As String
                                    pri1 = ""
                                    pri2 = ""
                                    pri3 = ""
                                    pri1 = myDataSetPriority.Tables(0).Rows(ix).Item("value")
                                    ' A loan group spans three rows: the null-idgl4 row and the
                                    ' next two. Their "value" fields become pri1, pri2 and pri3.
                                    ' Because ix is advanced twice here, the For loop resumes
                                    ' after the third row. For example, rows 0 to 2 are a loan
                                    ' group and row 3 is an account.
                                    ix = ix + 1
                                    pri2 = myDataSetPriority.Tables(0).Rows(ix).Item("value")
                                    ix = ix + 1
                                    pri3 = myDataSetPriority.Tables(0).Rows(ix).Item("value")
                                    amount_ftotal_index = amount_ftotal_index + Create_Loan_Billing(idclient, sched, pri1, pri2, pri3)
                                Else
                                    ' Each Create_* call returns the amount it billed, and that
                                    ' amount is added to the client's running total.
                                    Dim idgl4 As String
                                    idgl4 = myDataSetPriority.Tables(0).Rows(ix).Item("idgl4")
                                    amount_ftotal_index = amount_ftotal_index + Create_Account_Billing(idclient, idgl4, sched)
                                End If
                            Next
                        End If
                        ' The total is written even when it is zero, so every inserted header ends
                        ' up with a total_bill value.
                        cmd.Parameters.Clear()
                        cmd.CommandText = "UPDATE trandet_billing SET total_bill=@total_bill WHERE idtrandet_billing=@idtrandet_billing"
                        cmd.Parameters.AddWithValue("@total_bill", amount_ftotal_index)
                        cmd.Parameters.AddWithValue("@idtrandet_billing", sched)
                        cmd.ExecuteNonQuery()
                        If amount_ftotal_index > 0 Then
                        End If
                    End If
                    '
                    progcount = progcount + 1
                    ' Progress is a percentage of the clients processed, not of the clients
                    ' billed. For example, 1 of 3 gives 33.33, which is stored as 33 in the
                    ' integer Value, and the last client always gives 100.
                    ProgressBar1.Value = progcount / iTotal * 100
                    Application.DoEvents()
                Next
                '
                RefreshData()
                ' The header grid and the totals are refreshed only when at least one client was
                ' returned. An empty client list leaves the screen as it was.
                RefreshTotals()
            End If
            mydatatable = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Whatever the outcome, the command is disposed and the cursor, status text and panel
            ' are restored.
            cmd.Dispose()
            Cursor = Cursors.Default
            lblStatus.Text = "Done."
            TableLayoutPanel1.Enabled = True
            Application.DoEvents()
        End Try
    End Sub

    Private Sub ToolStripButtonLoan2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan2.Click
        UpdateLoanReference()
    End Sub

    Private Sub ToolStripButtonGL2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateGL()
    End Sub

    Private Sub ToolStripButtonClient2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateClient()
    End Sub

    ''' <summary>
    ''' Adds one account-register line to the selected header's details and saves it immediately.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            '
            If IDTran = 0 Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            '
            If myDataSetBillingDetails.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If
            '
            fSelectAccountRegister.idclient_pass = dgvTranDet.CurrentRow.Cells("idclient").Value
            Dim x As DialogResult = fSelectAccountRegister.ShowDialog
            If x = Windows.Forms.DialogResult.OK Then
                '
                Dim newRow As DataRow = myDataSetBillingDetails.Tables(0).NewRow()
                newRow("idtran") = IDTran
                newRow("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                newRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                newRow("doc_num_ar") = fSelectAccountRegister.doc_num_return
                newRow("idgl4") = fSelectAccountRegister.Idgl4_return
                newRow("idclient") = fSelectAccountRegister.idclient_return
                newRow("client_code") = fSelectAccountRegister.client_code_return
                newRow("account_name") = fSelectAccountRegister.client_name_return
                newRow("gl4_code") = fSelectAccountRegister.gl4_code_return
                newRow("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' A new line starts with no arrears, so billing equals current_billing, which is
                ' the scheduled payment. For example, a schedule of 500 gives arrears 0, current
                ' 500 and billing 500.
                newRow("arrears") = 0
                newRow("current_billing") = fSelectAccountRegister.sched_payment_return
                newRow("billing") = fSelectAccountRegister.sched_payment_return
                myDataSetBillingDetails.Tables(0).Rows.Add(newRow)
                ' 
                myBindingSourceBillingDetails.EndEdit()
                ' The adapter writes the new row at once. The details are then reloaded from the
                ' database and the cursor moves to the added row at the end.
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                '
                ShowSelectedRowsBillingDetail()
                DataGridViewBillDetails.Focus()
                myBindingSourceBillingDetails.MoveLast()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    Private Sub ToolStripButtonAddBillingDetail_Click(ByVal sender As Object, ByVal e As EventArgs)
        AddTrandetItem()
    End Sub

    ''' <summary>
    ''' lDisplay_Details gates reloading, so selection changes are ignored while the flag is False.
    ''' </summary>
    Private Sub dgvTranDet_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvTranDet.SelectionChanged
        If lDisplay_Details = False Then
            Exit Sub
        End If
        '
        Try
            ' When the header grid is empty, or the current header has no idtrandet_billing, the
            ' detail rows are emptied instead of being loaded.
            If dgvTranDet.Rows.Count <= 0 Then
                myDataSetBillingDetails.Tables(0).Rows.Clear()
                Exit Sub
            End If
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value) Then
                myDataSetBillingDetails.Tables(0).Rows.Clear()
                Exit Sub
            End If
            ShowSelectedRowsBillingDetail()
            RefreshTotals_BillingDetail()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the detail lines for the current header row. Tables.Clear removes the table itself,
    ''' so Fill builds a new "billingdetail" table. The binding source, grid and navigator are
    ''' rebound every time because the old table object is gone.
    ''' </summary>
    Private Sub ShowSelectedRowsBillingDetail()
        Try
            myDataSetBillingDetails.Tables.Clear()
            ' The adapter's select command must already define @idtrandet_billing. The value is
            ' converted with CInt, and any failure is reported in the message box.
            myAdapterBillingDetails.SelectCommand.Parameters("@idtrandet_billing").Value = CInt(dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value)
            myAdapterBillingDetails.Fill(myDataSetBillingDetails, "billingdetail")
            '
            myBindingSourceBillingDetails.DataSource = myDataSetBillingDetails.Tables(0)
            DataGridViewBillDetails.DataSource = myBindingSourceBillingDetails
            BindingNavigatorBillingDetail.BindingSource = myBindingSourceBillingDetails
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' billing is kept equal to arrears plus current_billing whenever either part is edited. For
    ''' example, arrears 150 with current_billing 500 gives billing 650.
    ''' </summary>
    Private Sub DataGridViewBillDetails_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewBillDetails.CellEndEdit
        Try
            Dim RowView As DataRow = myDataSetBillingDetails.Tables(0).Rows(myBindingSourceBillingDetails.Position)
            ' 
            Dim ColumnName As String
            ColumnName = DataGridViewBillDetails.Columns.Item(e.ColumnIndex).Name
            ' 
            '
            If ColumnName = "current_billing" Then
                DataGridViewBillDetails.CurrentRow.Cells("billing").Value = CDbl(DataGridViewBillDetails.CurrentRow.Cells("arrears").Value) + _
                    CDbl(DataGridViewBillDetails.CurrentRow.Cells("current_billing").Value)
                ' 
                myBindingSourceBillingDetails.EndEdit()
                ' The details are saved before RefreshTotals_BillingDetail runs, and
                ' TextBoxTotalBillingPerClient is read only after that call. The header's
                ' total_bill is then set from the text box and saved through its own adapter.
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                ' save total to trandet
                RefreshTotals_BillingDetail()
                ' update trandet_billing
                dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            ElseIf ColumnName = "arrears" Then
                DataGridViewBillDetails.CurrentRow.Cells("billing").Value = CDbl(DataGridViewBillDetails.CurrentRow.Cells("arrears").Value) + _
                    CDbl(DataGridViewBillDetails.CurrentRow.Cells("current_billing").Value)
                myBindingSourceBillingDetails.EndEdit()
                ' This is the same sequence as the current_billing branch. Edits to any other
                ' column are neither recomputed nor saved here.
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                ' save total to trandet
                RefreshTotals_BillingDetail()
                ' update trandet_billing
                dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If
            '
            RowView = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewBillDetails_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewBillDetails.EditingControlShowing
        ' The grid reuses its editing TextBox across cells. The decimal-only key filter is
        ' therefore always removed first, which avoids attaching it twice. It is re-added only
        ' when arrears, current_billing or billing is the selected cell, so other columns accept
        ' any text.
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With DataGridViewBillDetails
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("arrears").Selected = True Or _
                    .CurrentRow.Cells("current_billing").Selected = True Or _
                    .CurrentRow.Cells("billing").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With

        End If
    End Sub

    Private Sub DataGridViewBillDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewBillDetails.KeyDown
        Select Case e.KeyCode
            ' Enter on a current_billing cell reopens the source of the line. A line with idloan
            ' opens the loan edit dialog, and a line with idaccount_register opens the account
            ' edit dialog. If a line has both ids, both dialogs run in turn.
            Case Windows.Forms.Keys.Enter
                Dim r As DataGridViewRow = DataGridViewBillDetails.CurrentRow
                If r.Cells("current_billing").Selected = True Then
                    If IsDBNull(DataGridViewBillDetails.CurrentRow.Cells("idloan").Value) = False Then
                        fSelectLoanPostedReleaseEdit.idloan_pass = DataGridViewBillDetails.CurrentRow.Cells("idloan").Value
                        '
                        Dim x As DialogResult = fSelectLoanPostedReleaseEdit.ShowDialog
                        If x = Windows.Forms.DialogResult.OK Then
                            Dim idgl4 As String
                            Dim principal, interest, service_fee, arrears As Double
                            idgl4 = ""
                            principal = 0
                            interest = 0
                            service_fee = 0

                            idgl4 = fSelectLoanPostedReleaseEdit.Idgl4_return
                            principal = fSelectLoanPostedReleaseEdit.Principal_return
                            interest = fSelectLoanPostedReleaseEdit.Interest_return
                            service_fee = fSelectLoanPostedReleaseEdit.Service_fee_return
                            '
                            With DataGridViewBillDetails.CurrentRow
                                arrears = CDbl(.Cells("arrears").Value)
                                ' The row's idgl4 is compared with the loan, interest and
                                ' service-fee GL ids returned by the dialog. Each match replaces
                                ' current_billing and adds the existing arrears. For example,
                                ' interest 200 with arrears 50 gives billing 250.
                                If .Cells("idgl4").Value = idgl4 Then
                                    .Cells("current_billing").Value = principal
                                    .Cells("billing").Value = principal + arrears
                                    MsgBox("Loan Updated", MsgBoxStyle.Information)
                                End If
                                If .Cells("idgl4").Value = fSelectLoanPostedReleaseEdit.Interest_ID_return Then
                                    .Cells("current_billing").Value = interest
                                    .Cells("billing").Value = interest + arrears
                                    MsgBox("Interest Updated", MsgBoxStyle.Information)
                                End If
                                If .Cells("idgl4").Value = fSelectLoanPostedReleaseEdit.Service_ID_return Then
                                    .Cells("current_billing").Value = service_fee
                                    .Cells("billing").Value = service_fee + arrears
                                    MsgBox("Service fee Updated", MsgBoxStyle.Information)
                                End If
                                ' 
                                myBindingSourceBillingDetails.EndEdit()
                                ' The save happens even when no GL id matched, and then it only
                                ' writes any pending edit. The header total is refreshed with the
                                ' same save, totals and header-update sequence used elsewhere.
                                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                                ' save total to trandet
                                RefreshTotals_BillingDetail()
                                ' update trandet_billing
                                dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End With
                        End If
                    End If
                    If IsDBNull(DataGridViewBillDetails.CurrentRow.Cells("idaccount_register").Value) = False Then
                        fSelectAccountRegisterEdit.idaccount_register_pass = DataGridViewBillDetails.CurrentRow.Cells("idaccount_register").Value
                        Dim x As DialogResult = fSelectAccountRegisterEdit.ShowDialog
                        If x = Windows.Forms.DialogResult.OK Then
                            Dim arrears As Double
                            arrears = CDbl(r.Cells("arrears").Value)
                            ' The account's scheduled payment replaces current_billing, while the
                            ' arrears already on the line are kept and added into billing.
                            r.Cells("current_billing").Value = fSelectAccountRegisterEdit.sched_payment_return
                            r.Cells("billing").Value = fSelectAccountRegisterEdit.sched_payment_return + arrears
                            ' 
                            myBindingSourceBillingDetails.EndEdit()
                            myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                            ' save total to trandet
                            RefreshTotals_BillingDetail()
                            ' update trandet_billing
                            dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End If
                    End If
                End If
                r = Nothing
                ' SuppressKeyPress stops the grid's own handling of Enter, which would otherwise
                ' move the cursor to the next row.
                e.SuppressKeyPress = True
                Exit Select
            ' F10 and F11 are keyboard shortcuts for adding loan and account lines.
            Case Windows.Forms.Keys.F10
                UpdateLoanReference()
            Case Windows.Forms.Keys.F11
                UpdateAccountReference()
            ' Tab leaves the grid for TextBoxExplanation instead of moving between cells.
            Case Windows.Forms.Keys.Tab
                TextBoxExplanation.Focus()
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub ToolStripButtonDeleteDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDeleteDetail.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            '
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            '
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
            '
            If MsgBox("Do you want to DELETE this item?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The default button is No. Only on Yes is the current detail row removed, written
                ' through the adapter and followed by a totals refresh.
                myBindingSourceBillingDetails.RemoveCurrent()
                myBindingSourceBillingDetails.EndEdit()
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                RefreshTotals()
                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the client has at least one qualifying loan or at least one qualifying
    ''' account-register entry. On any error it shows the message and returns False, so the client
    ''' is skipped.
    ''' </summary>
    Private Function Check_Loan_Fixed(ByVal idclient As String) As Boolean
        Dim status As Boolean = False
        Dim mytable As New DataTable
        Dim myadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand
        Try
            Dim with_loan As Integer = 0
            Dim with_account As Integer = 0
            Dim payroll_sql As String = ""
            ' Payroll-only and payment-mode filters are added as optional SQL fragments. The mode
            ' fragment is written twice because the two queries use different table aliases, l for
            ' loans and a for accounts.
            If CheckBoxPayrollOnly.Checked = True Then
                payroll_sql = "AND l.payroll='1' "
            End If
            Dim sqlbymode As String = ""
            Dim sqlbymode2 As String = ""
            If CheckBoxAllMode.Checked = False Then
                sqlbymode = "AND l.idmodepayment=@idmodepayment"
                sqlbymode2 = "AND a.idmodepayment=@idmodepayment"
                mycommand.Parameters.AddWithValue("@idmodepayment", ComboBoxModePayment.SelectedValue)
            End If
            '
            mycommand.Connection = myConn
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)
            mycommand.Parameters.AddWithValue("@idclient", idclient)
            ' A loan counts only if it was granted on or before the document date, formatted as
            ' yyyy-MM-dd. It must also be released and posted, and neither closed nor cancelled.
            mycommand.Parameters.AddWithValue("@date_granted", Format(DateTimePickerDocDate.Value, "yyyy-MM-dd"))
            mycommand.CommandText = "SELECT count(idloan) as withloan FROM loan l WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient AND l.date_granted <=@date_granted " & payroll_sql & sqlbymode
            mytable.Clear()
            myadapter.SelectCommand = mycommand
            myadapter.Fill(mytable)
            With mytable
                If .Rows.Count > 0 Then
                    with_loan = .Rows(0).Item("withloan")
                End If
            End With
            '
            mycommand.CommandText = "SELECT count(idaccount_register) as withaccount FROM account_register a WHERE a.idproject=@idproject AND a.posted='1' AND a.closed='0' AND a.sched_payment > '0' AND a.idclient=@idclient " & sqlbymode2
            ' Clearing the table drops the loan-count row, so Rows(0) holds the account count
            ' after the second Fill.
            mytable.Clear()
            myadapter.SelectCommand = mycommand
            myadapter.Fill(mytable)
            With mytable
                If .Rows.Count > 0 Then
                    with_account = .Rows(0).Item("withaccount")
                End If
            End With
            '
            If with_loan > 0 Or with_account > 0 Then
                status = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mytable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
        End Try
        '
        Return status
    End Function

End Class
