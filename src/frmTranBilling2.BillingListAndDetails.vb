' Builds and edits the billing lines of one billing transaction (IDTran) against MySQL through the
' shared connection myConn. UpdateBillingList walks the client list, uses Check_Loan_Fixed to skip
' clients with no open loan or scheduled account, inserts one trandet_billing header per remaining
' client, adds detail lines from the priority table, and stores their sum as total_bill. Selecting
' a header in dgvTranDet reloads its detail lines through ShowSelectedRowsBillingDetail. Every
' later edit, addition or deletion of a detail line saves through the details adapter and then
' refreshes totals. Edits also copy the per-client total back into the header row and save it.
' Each action is refused when the transaction is posted or the user has neither admin status nor
' add rights.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Generates the whole billing list for the current transaction: one header row per qualifying
    ''' client, its detail lines, and its total, with a progress bar advanced once per client.
    ''' </summary>
    Private Sub UpdateBillingList()
        Dim myCommand As New MySqlCommand
        Try
            ' Stops only when the user has neither admin status nor add rights; either one is
            ' enough to continue.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If MsgBox("Creating billing list. Continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            lblStatus.Text = "Creating billing list..."
            ' Lets the status text and wait cursor repaint before the long client loop starts.
            Application.DoEvents()

            myCommand.Connection = myConn
            Dim sqlCatg, sqlOrderby As String
            Dim i, LastRow As Integer

            Dim account_name, client_code, idclient, idtrandet_billing As String
            Dim TotalBill As Double
            Dim idgroup_area As String

            sqlOrderby = ""
            If RadioButtonSortCode.Checked Then
                sqlOrderby = "ORDER BY c.client_code "
            Else
                sqlOrderby = "ORDER BY c.account_name "
            End If

            sqlCatg = ""
            ' When filtering by group area, the parameter is added to the same command that is
            ' reused for the inserts and updates below, which is why those steps clear Parameters
            ' first.
            If CheckBoxAllGroup.Checked = False Then
                sqlCatg = "WHERE c.idgroup_area=@idgroup_area "
                myCommand.Parameters.AddWithValue("@idgroup_area", Convert.ToString(ComboBoxGroup_Area.SelectedValue))
            End If

            myCommand.CommandText = "SELECT c.idclient,c.idproject,c.client_code,c.account_name FROM client c " &
                sqlCatg & sqlOrderby
            ' Clears the previous run's rows so the client table holds only this query's result.
            myDataSetClientBilling.Clear()
            myAdapterClientBilling.SelectCommand = myCommand
            myAdapterClientBilling.Fill(myDataSetClientBilling, "clientbilling")

            With myDataSetClientBilling.Tables(0)
                If .Rows.Count > 0 Then
                    i = 0
                    LastRow = .Rows.Count
                    ' Locks the main layout while DoEvents runs inside the loop, so the user
                    ' cannot act on half-built data; the Finally block unlocks it.
                    Me.TableLayoutPanel1.Enabled = False
                    For row = 0 To .Rows.Count - 1 Step +1
                        TotalBill = 0
                        idclient = (.Rows(row).Item("idclient").ToString)
                        client_code = (.Rows(row).Item("client_code").ToString)
                        account_name = (.Rows(row).Item("account_name").ToString)


                        ' Clients with neither a qualifying loan nor a qualifying account get no
                        ' header row at all. A failing check also returns False and skips the
                        ' client.
                        If Check_Loan_Fixed(idclient) Then

                            myCommand.CommandText = "INSERT INTO trandet_billing SET idtran=@idtran,idclient=@idclient"
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtran", IDTran)
                            myCommand.Parameters.AddWithValue("@idclient", idclient)
                            myCommand.ExecuteNonQuery()

                            ' The new header's id links every detail line created below and is the
                            ' key for the total_bill update.
                            idtrandet_billing = GetLastID()


                            ' Priority rows are read in order. A row with a null idgl4 marks a
                            ' loan and uses that row plus the next two as principal, interest and
                            ' service fee values. For example, with rows [loan, value, value,
                            ' account A], no=0 reads rows 0 to 2 and leaves no at 2. Next then
                            ' moves to 3, which is handled as account A. A loan row with fewer
                            ' than two rows after it raises an index error, and the catch ends the
                            ' whole run.
                            If myDataSetPriority.Tables(0).Rows.Count > 0 Then
                                For no = 0 To myDataSetPriority.Tables(0).Rows.Count - 1 Step +1
                                    If IsDBNull(myDataSetPriority.Tables(0).Rows(no).Item("idgl4")) Then 'this is Loan
                                        Dim Principal As String = ""
                                        Dim Interest As String = ""
                                        Dim Service_fee As String = ""

                                        Principal = myDataSetPriority.Tables(0).Rows(no).Item("value")
                                        no = no + 1
                                        Interest = myDataSetPriority.Tables(0).Rows(no).Item("value")
                                        no = no + 1
                                        Service_fee = myDataSetPriority.Tables(0).Rows(no).Item("value")

                                        TotalBill = TotalBill + Create_Loan_Billing(idclient, idtrandet_billing, Principal, Interest, Service_fee)
                                    Else ' this is Accounts
                                        Dim idgl4 As String = myDataSetPriority.Tables(0).Rows(no).Item("idgl4")
                                        TotalBill = TotalBill + Create_Account_Billing(idclient, idgl4, idtrandet_billing)

                                    End If
                                Next
                            End If
                            ' Runs for every inserted header, so a client whose lines sum to 0
                            ' still gets total_bill = 0.
                            myCommand.CommandText = "UPDATE trandet_billing SET total_bill=@total_bill " &
                            "WHERE idtrandet_billing=@idtrandet_billing"
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@total_bill", TotalBill)
                            myCommand.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                            myCommand.ExecuteNonQuery()

                            If TotalBill > 0 Then
                            End If


                        End If
                        i = i + 1
                        ' Percent of clients processed, for example i=3 of LastRow=12 gives 25.
                        ' The last client gives exactly 100.
                        ProgressBar1.Value = (i / LastRow) * 100
                        Application.DoEvents()
                    Next
                    ' The grid and totals are reloaded once, after all clients are processed, not
                    ' per client.
                    RefreshData()
                    RefreshTotals()

                End If
            End With


        Catch ex As Exception
            ' An error stops the loop at the current client. Headers and lines already executed
            ' for earlier clients are not undone here.
            MsgBox(ex.Message)
        Finally
            ' Also runs when a guard clause calls Exit Sub, so even a cancelled run resets the
            ' cursor and shows "Done.".
            myCommand.Dispose()
            Cursor = Cursors.Default
            lblStatus.Text = "Done."
            Me.TableLayoutPanel1.Enabled = True
            Application.DoEvents()
        End Try

    End Sub

    Private Sub ToolStripButtonLoan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan2.Click
        UpdateLoanReference()
    End Sub
    Private Sub ToolStripButtonGL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateGL()
    End Sub
    Private Sub ToolStripButtonClient2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateClient()
    End Sub
    ''' <summary>
    ''' Adds one detail line for an account register chosen in a dialog, attached to the header row
    ''' currently selected in dgvTranDet.
    ''' </summary>
    Private Sub UpdateAccountReference()

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Requires the selected header to already have at least one detail line loaded.
            If myDataSetBillingDetails.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' The dialog receives the selected header's client id.
            fSelectAccountRegister.idclient_pass = dgvTranDet.CurrentRow.Cells("idclient").Value
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim myRow As DataRow = myDataSetBillingDetails.Tables(0).NewRow()
                myRow("idtran") = IDTran

                myRow("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                myRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                myRow("doc_num_ar") = fSelectAccountRegister.doc_num_return


                myRow("idgl4") = fSelectAccountRegister.Idgl4_return
                myRow("idclient") = fSelectAccountRegister.idclient_return
                myRow("client_code") = fSelectAccountRegister.client_code_return
                myRow("account_name") = fSelectAccountRegister.client_name_return
                myRow("gl4_code") = fSelectAccountRegister.gl4_code_return
                myRow("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' A new account line starts with no arrears, so billing equals the scheduled
                ' payment.
                myRow("arrears") = 0
                myRow("current_billing") = fSelectAccountRegister.sched_payment_return
                myRow("billing") = fSelectAccountRegister.sched_payment_return

                myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                myBindingSourceBillingDetails.EndEdit()
                ' Saves the new row immediately rather than waiting for a later save.
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))


                ' Refills the detail grid from the database for the current header row, so it
                ' shows what was stored.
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
    Private Sub ToolStripButtonAddBillingDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddTrandetItem()
    End Sub

    Private Sub dgvTranDet_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTranDet.SelectionChanged

        ' The lDisplay_Details flag turns off detail loading. When it is False, selection changes
        ' leave the detail grid as it is.
        If lDisplay_Details = False Then Exit Sub

        Try
            If dgvTranDet.Rows.Count <= 0 Then
                myDataSetBillingDetails.Tables(0).Rows.Clear()
                Exit Sub
            End If


            ' A header row with no id yet has nothing to load, so the detail rows are emptied
            ' instead.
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
    ''' Loads the detail lines of the header row selected in dgvTranDet. Callers check for a null id
    ''' first, because CInt on DBNull throws.
    ''' </summary>
    Private Sub ShowSelectedRowsBillingDetail()
        Try
            ' Tables.Clear removes the table object itself, not just its rows. Fill then creates a
            ' new "billingdetail" table, so the binding source, grid and navigator must be pointed
            ' at it again.
            myDataSetBillingDetails.Tables.Clear()
            myAdapterBillingDetails.SelectCommand.Parameters("@idtrandet_billing").Value = CInt(dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value)
            myAdapterBillingDetails.Fill(myDataSetBillingDetails, "billingdetail")
            myBindingSourceBillingDetails.DataSource = myDataSetBillingDetails.Tables(0)

            DataGridViewBillDetails.DataSource = myBindingSourceBillingDetails
            BindingNavigatorBillingDetail.BindingSource = myBindingSourceBillingDetails

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps billing = arrears + current_billing after either input is edited. For example, arrears
    ''' 150 and current 500 give billing 650. The detail change is saved, then the header's
    ''' total_bill is set from TextBoxTotalBillingPerClient after RefreshTotals_BillingDetail has
    ''' run, and the header is saved.
    ''' </summary>
    Private Sub DataGridViewBillDetails_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewBillDetails.CellEndEdit
        Try

            Dim myRow As DataRow = myDataSetBillingDetails.Tables(0).Rows(myBindingSourceBillingDetails.Position)
            Dim ColumnName As String = DataGridViewBillDetails.Columns(e.ColumnIndex).Name

            If ColumnName = "current_billing" Then
                DataGridViewBillDetails.CurrentRow.Cells("billing").Value = CDbl(DataGridViewBillDetails.CurrentRow.Cells("arrears").Value) + CDbl(DataGridViewBillDetails.CurrentRow.Cells("current_billing").Value)
                myBindingSourceBillingDetails.EndEdit()
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                RefreshTotals_BillingDetail()

                ' CDbl on empty or non-numeric text throws; the catch shows the message after the
                ' detail row is already saved.
                dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

            ElseIf ColumnName = "arrears" Then
                DataGridViewBillDetails.CurrentRow.Cells("billing").Value = CDbl(DataGridViewBillDetails.CurrentRow.Cells("arrears").Value) + CDbl(DataGridViewBillDetails.CurrentRow.Cells("current_billing").Value)
                myBindingSourceBillingDetails.EndEdit()
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                RefreshTotals_BillingDetail()

                dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox for all text cells. The KeyPress handler is therefore removed
    ''' every time and added back only for the three amount columns. Without the removal, handlers
    ''' would stack and text columns would inherit the numeric restriction.
    ''' </summary>
    Private Sub DataGridViewBillDetails_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewBillDetails.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With DataGridViewBillDetails
                Dim tb As TextBox = CType(e.Control, TextBox)

                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("arrears").Selected Or .CurrentRow.Cells("current_billing").Selected Or .CurrentRow.Cells("billing").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter on current_billing reopens the source of the line to re-read its amounts. F10 and F11
    ''' add loan or account lines. Tab leaves the grid for the explanation box.
    ''' </summary>
    Private Sub DataGridViewBillDetails_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewBillDetails.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                With DataGridViewBillDetails.CurrentRow
                    If .Cells("current_billing").Selected Then

                        ' Loan lines carry idloan. The row's idgl4 is matched against the three
                        ' accounts returned by the dialog to decide which amount replaces
                        ' current_billing.
                        If Not IsDBNull(DataGridViewBillDetails.CurrentRow.Cells("idloan").Value) Then
                            fSelectLoanPostedReleaseEdit.idloan_pass = DataGridViewBillDetails.CurrentRow.Cells("idloan").Value
                            If fSelectLoanPostedReleaseEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Dim LoanID As String = ""
                                Dim Principal As Double = 0
                                Dim Interest As Double = 0
                                Dim service_fee As Double = 0

                                LoanID = fSelectLoanPostedReleaseEdit.Idgl4_return
                                Principal = fSelectLoanPostedReleaseEdit.Principal_return
                                Interest = fSelectLoanPostedReleaseEdit.Interest_return
                                service_fee = fSelectLoanPostedReleaseEdit.Service_fee_return

                                With DataGridViewBillDetails.CurrentRow
                                    Dim Arrears As Double = 0
                                    Arrears = .Cells("arrears").Value

                                    ' For example, an interest line with arrears 200 and a
                                    ' returned interest of 75 ends with current_billing 75 and
                                    ' billing 275. A line whose idgl4 matches none of the three
                                    ' keeps its amounts, but is still saved.
                                    If .Cells("idgl4").Value = LoanID Then
                                        .Cells("current_billing").Value = Principal
                                        .Cells("billing").Value = Principal + Arrears
                                        MsgBox("Loan Updated", MsgBoxStyle.Information)
                                    End If
                                    If .Cells("idgl4").Value = fSelectLoanPostedReleaseEdit.Interest_ID_return Then
                                        .Cells("current_billing").Value = Interest
                                        .Cells("billing").Value = Interest + Arrears
                                        MsgBox("Interest Updated", MsgBoxStyle.Information)
                                    End If
                                    If .Cells("idgl4").Value = fSelectLoanPostedReleaseEdit.Service_ID_return Then
                                        .Cells("current_billing").Value = service_fee
                                        .Cells("billing").Value = service_fee + Arrears
                                        MsgBox("Service fee Updated", MsgBoxStyle.Information)
                                    End If


                                    myBindingSourceBillingDetails.EndEdit()
                                    myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                                    RefreshTotals_BillingDetail()

                                    dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With


                            End If
                        End If

                        ' Account register lines take the dialog's scheduled payment. If a row
                        ' carried both ids, both blocks would run in turn.
                        If Not IsDBNull(DataGridViewBillDetails.CurrentRow.Cells("idaccount_register").Value) Then
                            fSelectAccountRegisterEdit.idaccount_register_pass = DataGridViewBillDetails.CurrentRow.Cells("idaccount_register").Value
                            If fSelectAccountRegisterEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Dim Arrears As Double = 0
                                Arrears = .Cells("arrears").Value
                                .Cells("current_billing").Value = fSelectAccountRegisterEdit.sched_payment_return
                                .Cells("billing").Value = fSelectAccountRegisterEdit.sched_payment_return + Arrears

                                myBindingSourceBillingDetails.EndEdit()
                                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                                RefreshTotals_BillingDetail()

                                dgvTranDet.CurrentRow.Cells("total_bill").Value = CDbl(TextBoxTotalBillingPerClient.Text)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If
                        End If


                    End If

                End With
                ' Stops Enter from also moving the grid to the next row.
                e.SuppressKeyPress = True
            Case Keys.F10
                UpdateLoanReference()
            Case Keys.F11
                UpdateAccountReference()
            Case Keys.Tab
                TextBoxExplanation.Focus()
                ' Keeps Tab from moving between cells after focus has left the grid.
                e.SuppressKeyPress = True
        End Select


    End Sub

    ''' <summary>
    ''' Deletes the current detail line and writes the delete to the database at once.
    ''' </summary>
    Private Sub ToolStripButtonDeleteDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDeleteDetail.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If CheckBoxPosted.Checked Then Exit Sub
            ' The empty check is made on the header table, not on the detail lines.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", _
            MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = _
            MsgBoxResult.Yes Then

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
    ''' Returns True when the client has at least one open loan or one open scheduled account in the
    ''' current project. It returns False on any query error, after showing the message.
    ''' </summary>
    Private Function Check_Loan_Fixed(ByVal idclient As String) As Boolean
        Check_Loan_Fixed = False
        Dim daloan As New MySqlDataAdapter
        Dim dsloan As New DataTable
        Dim cmdloan As New MySqlCommand

        Try
            Dim withloan As Integer = 0
            Dim withaccount As Integer = 0
            Dim addsql, sqlbymode, sqlbymode_acct As String

            addsql = ""
            ' Optional filters narrow both counts: payroll loans only, and one payment mode for
            ' loans and accounts alike.
            If CheckBoxPayrollOnly.Checked Then
                addsql = "AND l.payroll='1' "
            End If
            sqlbymode = ""
            sqlbymode_acct = ""
            If CheckBoxAllMode.Checked = False Then
                sqlbymode = "AND l.idmodepayment=@idmodepayment"
                sqlbymode_acct = "AND a.idmodepayment=@idmodepayment"
            End If

            cmdloan.Connection = myConn
            cmdloan.Parameters.AddWithValue("@idproject", ProjectID)
            cmdloan.Parameters.AddWithValue("@idclient", idclient)
            ' The document date is sent as yyyy-MM-dd so loans granted on or before that day are
            ' counted.
            cmdloan.Parameters.AddWithValue("@date_granted", Format(DateTimePickerDocDate.Value, "yyyy-MM-dd"))
            ' Always added even when neither query uses it; the same parameter set serves both
            ' queries.
            cmdloan.Parameters.AddWithValue("@idmodepayment", Convert.ToString(ComboBoxModePayment.SelectedValue))

            ' A loan qualifies only if released and posted, and neither closed nor cancelled.
            cmdloan.CommandText = "SELECT count(idloan) as withloan FROM loan l WHERE l.idproject=@idproject" &
                " AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient AND l.date_granted <=" &
                "@date_granted " & addsql & sqlbymode
            dsloan.Clear()
            daloan.SelectCommand = cmdloan
            daloan.Fill(dsloan)
            With dsloan
                If .Rows.Count > 0 Then
                    withloan = (.Rows(0).Item("withloan"))
                End If
            End With

            cmdloan.CommandText = "SELECT count(idaccount_register) as withaccount FROM account_register a WHERE " &
                "a.idproject=@idproject AND a.posted='1' AND a.closed='0' AND a.sched_payment > '0' AND " &
                "a.idclient=@idclient " & sqlbymode_acct


            ' Clear drops the loan count row, so Rows(0) after this fill holds the account count.
            ' Columns from the first fill stay in the table but are not read.
            dsloan.Clear()
            daloan.SelectCommand = cmdloan
            daloan.Fill(dsloan)
            With dsloan
                If .Rows.Count > 0 Then
                    withaccount = (.Rows(0).Item("withaccount"))
                End If
            End With

            ' Either kind of open obligation is enough; the two counts are not added together.
            If withloan > 0 Or withaccount > 0 Then
                Check_Loan_Fixed = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dsloan.Dispose()
            daloan.Dispose()
            cmdloan.Dispose()
        End Try


    End Function

End Class
