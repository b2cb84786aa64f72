' Supplies the billing form's editing actions: loan-based billing lines, blank billing lines,
' cheque fields on the detail row, and posting or unposting with the screen locks that go with it.
' UpdateLoanReference reads an order from myDataSetPriority, asks fSelectLoanPostedRelease for a
' loan, and writes up to three billing-detail rows in that order straight to the database.
' AddTrandetItem appends one unsaved blank billing row. PostTran saves the header, detail and
' expense tables, and then calls UpdateReadOnlyStatus so the controls match the new state. Each
' editing routine first checks the user's rights, that a transaction is loaded, and that it is not
' already posted.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    Private Sub UpdateChecks()
        ' Shared guard: go on only if the user is admin or has AddRight, a transaction is loaded
        ' (IDTran not 0), and it is not posted. UpdateLoanReference, AddTrandetItem and PostTran
        ' repeat this check.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub

        ' The detail row under myBindingSourceTranDet.Position is the one edited. An empty table
        ' is rejected first so that indexing by Position cannot fail.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A row is accepted only when its credit is strictly positive, so a zero or negative
        ' credit stops here with a prompt.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim idclient As String = Nothing
        Dim client_name As String = Nothing
        Dim check_amount As Double = 0
        Dim check_in As String = Nothing
        Dim idcheck As String = Nothing
        Dim check_number As String = Nothing

        ' Rows(Position) takes the grid's current row from the binding source, so the edit affects
        ' only the line the user has selected.
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            ' A detail row needs a client before cheque data can be attached to it. A DBNull
            ' idclient ends the routine without changing the row.
            If IsDBNull(.Item("idclient")) Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If idclient = Nothing Then
                idclient = .Item("idclient")
            Else
                If Not idclient = .Item("idclient") Then
                    MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If
            ' account_name is read into client_name, and no other step in this routine uses it.
            client_name = .Item("account_name")

            ' Writes the local check_in value into the current row. The change stays in the
            ' in-memory DataSet until a later adapter Update saves it.
            .Item("check_in") = check_in
        End With

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            .Item("idcheck") = idcheck
        End With

        ' Recomputes the form totals so they show the changed detail row.
        RefreshTotals()
    End Sub

    ''' <summary>
    ''' Leaves at once when no cheque id is passed. Otherwise it only refreshes the totals.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then Exit Sub

        RefreshTotals()
    End Sub

    ''' <summary>
    ''' Adds billing-detail rows for one loan chosen in fSelectLoanPostedRelease, for the
    ''' transaction detail line selected in dgvTranDet. The three possible components (principal,
    ''' interest, service fee) are written in the order set by myDataSetPriority. The new rows are
    ''' saved at once through myAdapterBillingDetails.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim loan_row As DataRow
        Dim sFrom As String = ""
        Dim sTo As String = ""
        Dim sNext As String = ""

        Try
            ' Same edit guard as UpdateChecks, placed inside the Try so that any later exception
            ' is shown by the Catch.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            Dim i As Integer
            ' Rows whose idgl4 is DBNull start a block of three order values, read as first,
            ' second and third. For example, with null-idgl4 rows 0 to 2 holding PRINCIPAL,
            ' INTEREST, SERVICE FEE: at i = 0 sFrom = PRINCIPAL, i moves to 1 for sTo = INTEREST,
            ' then to 2 for sNext = SERVICE FEE, and Next moves i to 3.
            If myDataSetPriority.Tables(0).Rows.Count > 0 Then
                For i = 0 To myDataSetPriority.Tables(0).Rows.Count - 1
                    If IsDBNull(myDataSetPriority.Tables(0).Rows(i).Item("idgl4")) Then
                        sFrom = myDataSetPriority.Tables(0).Rows(i).Item("value")
                        ' Moving i forward inside the loop uses the next two rows as part of the
                        ' same block, so the loop does not test them again for a null idgl4.
                        i = i + 1
                        sTo = myDataSetPriority.Tables(0).Rows(i).Item("value")
                        i = i + 1
                        sNext = myDataSetPriority.Tables(0).Rows(i).Item("value")
                    End If
                Next i
            End If


            ' The selector dialog is limited to the client of the current detail row. After it
            ' closes, its *_return properties supply every field of the new rows.
            fSelectLoanPostedRelease.idclient_pass = dgvTranDet.CurrentRow.Cells("idclient").Value
            ' A cancelled dialog adds nothing and saves nothing. Only OK leads to rows being
            ' built.
            If fSelectLoanPostedRelease.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim idgl4 As String
                ' idgl4 is the account id of the chosen loan. It is used only to look up the
                ' matching interest and service-fee accounts.
                idgl4 = "" : idgl4 = fSelectLoanPostedRelease.Idgl4_return

                Dim li As New LOAN_PAYMENTS_ITEMS
                ' li holds the interest and service-fee account id, code and name for that loan.
                ' The INTEREST and SERVICE FEE rows use these instead of the loan's own account.
                li = GetLoanInterest_ServiceFee(idgl4)

                ' First slot of the order. A value other than the three labels matches no Case, so
                ' no row is added for that slot.
                Select Case sFrom
                    ' The principal row is always added, even when Principal_return is zero. It
                    ' carries the loan's own idgl4, gl4_code and gl4_name from the dialog.
                    Case "PRINCIPAL"
                        loan_row = myDataSetBillingDetails.Tables(0).NewRow
                        loan_row.Item("idtran") = IDTran
                        loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                        loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                        loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        loan_row.Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        loan_row.Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        loan_row.Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        ' New rows start with no arrears. current_billing and billing both get the
                        ' component amount, so the line bills only the current amount.
                        loan_row.Item("arrears") = 0
                        loan_row.Item("current_billing") = fSelectLoanPostedRelease.Principal_return
                        loan_row.Item("billing") = fSelectLoanPostedRelease.Principal_return
                        ' Rows.Add puts the row in the Added state, so the adapter Update further
                        ' down sends it as an insert.
                        myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)

                    Case "INTEREST"
                        ' The interest row is added only when the dialog returns a positive
                        ' interest amount, so a loan with no interest makes no zero-value line.
                        If fSelectLoanPostedRelease.Interest_return > 0 Then
                            loan_row = myDataSetBillingDetails.Tables(0).NewRow
                            loan_row.Item("idtran") = IDTran
                            loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            loan_row.Item("idgl4") = li.Interest_id
                            loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                            loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                            loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                            loan_row.Item("gl4_code") = li.Interest_code
                            loan_row.Item("gl4_name") = li.Interest_name
                            loan_row.Item("arrears") = 0
                            loan_row.Item("current_billing") = fSelectLoanPostedRelease.Interest_return
                            loan_row.Item("billing") = fSelectLoanPostedRelease.Interest_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)
                        End If

                    Case "SERVICE FEE"
                        ' The service-fee row follows the same rule: it is added only when
                        ' Service_fee_return is above zero, and it is booked to the service-fee
                        ' account from li.
                        If fSelectLoanPostedRelease.Service_fee_return > 0 Then
                            loan_row = myDataSetBillingDetails.Tables(0).NewRow
                            loan_row.Item("idtran") = IDTran
                            loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            loan_row.Item("idgl4") = li.Service_Fee_id
                            loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                            loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                            loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                            loan_row.Item("gl4_code") = li.Service_Fee_code
                            loan_row.Item("gl4_name") = li.Service_Fee_name
                            loan_row.Item("arrears") = 0
                            loan_row.Item("current_billing") = fSelectLoanPostedRelease.Service_fee_return
                            loan_row.Item("billing") = fSelectLoanPostedRelease.Service_fee_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)
                        End If
                End Select

                ' Second slot of the order. It uses the same three cases as the first slot, so the
                ' billing rows come out in priority order.
                Select Case sTo
                    Case "PRINCIPAL"
                        loan_row = myDataSetBillingDetails.Tables(0).NewRow
                        loan_row.Item("idtran") = IDTran
                        loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                        loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                        loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        loan_row.Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        loan_row.Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        loan_row.Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        loan_row.Item("arrears") = 0
                        loan_row.Item("current_billing") = fSelectLoanPostedRelease.Principal_return
                        loan_row.Item("billing") = fSelectLoanPostedRelease.Principal_return
                        myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)

                    Case "INTEREST"
                        If fSelectLoanPostedRelease.Interest_return > 0 Then
                            loan_row = myDataSetBillingDetails.Tables(0).NewRow
                            loan_row.Item("idtran") = IDTran
                            loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            loan_row.Item("idgl4") = li.Interest_id
                            loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                            loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                            loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                            loan_row.Item("gl4_code") = li.Interest_code
                            loan_row.Item("gl4_name") = li.Interest_name
                            loan_row.Item("arrears") = 0
                            loan_row.Item("current_billing") = fSelectLoanPostedRelease.Interest_return
                            loan_row.Item("billing") = fSelectLoanPostedRelease.Interest_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)
                        End If

                    Case "SERVICE FEE"
                        If fSelectLoanPostedRelease.Service_fee_return > 0 Then
                            loan_row = myDataSetBillingDetails.Tables(0).NewRow
                            loan_row.Item("idtran") = IDTran
                            loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            loan_row.Item("idgl4") = li.Service_Fee_id
                            loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                            loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                            loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                            loan_row.Item("gl4_code") = li.Service_Fee_code
                            loan_row.Item("gl4_name") = li.Service_Fee_name
                            loan_row.Item("arrears") = 0
                            loan_row.Item("current_billing") = fSelectLoanPostedRelease.Service_fee_return
                            loan_row.Item("billing") = fSelectLoanPostedRelease.Service_fee_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)
                        End If
                End Select

                ' Third slot. For example, with INTEREST, PRINCIPAL, SERVICE FEE, interest 50,
                ' principal 1000 and fee 0, the added rows are an interest row of 50, then a
                ' principal row of 1000, and no fee row.
                Select Case sNext
                    Case "PRINCIPAL"
                        loan_row = myDataSetBillingDetails.Tables(0).NewRow
                        loan_row.Item("idtran") = IDTran
                        loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                        loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                        loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        loan_row.Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        loan_row.Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        loan_row.Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        loan_row.Item("arrears") = 0
                        loan_row.Item("current_billing") = fSelectLoanPostedRelease.Principal_return
                        loan_row.Item("billing") = fSelectLoanPostedRelease.Principal_return
                        myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)

                    Case "INTEREST"
                        If fSelectLoanPostedRelease.Interest_return > 0 Then
                            loan_row = myDataSetBillingDetails.Tables(0).NewRow
                            loan_row.Item("idtran") = IDTran
                            loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            loan_row.Item("idgl4") = li.Interest_id
                            loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                            loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                            loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                            loan_row.Item("gl4_code") = li.Interest_code
                            loan_row.Item("gl4_name") = li.Interest_name
                            loan_row.Item("arrears") = 0
                            loan_row.Item("current_billing") = fSelectLoanPostedRelease.Interest_return
                            loan_row.Item("billing") = fSelectLoanPostedRelease.Interest_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)
                        End If

                    Case "SERVICE FEE"
                        If fSelectLoanPostedRelease.Service_fee_return > 0 Then
                            loan_row = myDataSetBillingDetails.Tables(0).NewRow
                            loan_row.Item("idtran") = IDTran
                            loan_row.Item("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            loan_row.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            loan_row.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            loan_row.Item("idgl4") = li.Service_Fee_id
                            loan_row.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                            loan_row.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                            loan_row.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                            loan_row.Item("gl4_code") = li.Service_Fee_code
                            loan_row.Item("gl4_name") = li.Service_Fee_name
                            loan_row.Item("arrears") = 0
                            loan_row.Item("current_billing") = fSelectLoanPostedRelease.Service_fee_return
                            loan_row.Item("billing") = fSelectLoanPostedRelease.Service_fee_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(loan_row)
                        End If
                End Select

                ' EndEdit commits any edit still open in the billing grid, so the adapter Update
                ' also saves it along with the new rows.
                myBindingSourceBillingDetails.EndEdit()
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))

                ' Moves the binding source to the last row, where rows added in this call sit in
                ' the table's order. The refresh and focus that follow then show it to the user.
                myBindingSourceBillingDetails.MoveLast()

                ShowSelectedRowsBillingDetail()

                DataGridViewBillDetails.Focus()

            End If


        Catch ex As Exception
            ' Any exception, from the dialog, the lookup or the database update, is shown as a
            ' message only. Rows already added stay in the in-memory table in the Added state.
            MsgBox(ex.Message)
        Finally
            ' Frees the local ADO.NET objects whether or not the Try block succeeded.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Appends one blank billing-detail row that has only idtran set. It is not saved here; a later
    ''' adapter Update saves it with the other changes.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub


            ' Stops a second blank line from being added. If the last billing row still has no
            ' idgl4, that row is left to be filled in and no new row is made.
            If myDataSetBillingDetails.Tables(0).Rows.Count > 0 Then
                ' MoveLast makes Position point at the final row, so the DBNull check below looks
                ' at the last line.
                myBindingSourceBillingDetails.MoveLast()
                If IsDBNull(myDataSetBillingDetails.Tables(0).Rows(myBindingSourceBillingDetails.Position).Item("idgl4")) Then
                    Exit Sub
                End If
            End If

            Dim row_crt As DataRow = myDataSetBillingDetails.Tables(0).NewRow

            row_crt.Item("idtran") = IDTran

            myDataSetBillingDetails.Tables(0).Rows.Add(row_crt)
            ' Moves the binding source to the new row so the grid's cursor lands on it for input.
            myBindingSourceBillingDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the transaction between posted and unposted, using CheckBoxPosted as the current
    ''' state. Unposting saves only the header table. Posting saves header, detail and expense
    ''' tables, then recomputes the totals and locks the controls.
    ''' </summary>
    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then
                ' Unposting needs Module1.gbAdminStatus. A user who has only AddRight can post a
                ' transaction but cannot unpost it.
                If Not Module1.gbAdminStatus Then Exit Sub

                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    ' Clearing the checkbox changes the bound header field. The header adapter
                    ' Update then saves that change, and UpdateReadOnlyStatus unlocks the editable
                    ' controls.
                    CheckBoxPosted.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()
                    dgvTranDet.Focus()
                End If

                ' Leaves after the unpost prompt whether the answer was Yes or No, so a posted
                ' document never reaches the posting branch below.
                Exit Sub
            End If
            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' A header with no detail rows cannot be posted. The message is the same as when no
            ' transaction is loaded.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            Dim i As Integer = 0

            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                ' DoEvents lets the status text and wait cursor redraw before the database saves
                ' start. The Finally block resets both even if a save fails.
                lblStatus.Text = "Posting transaction..." : Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

                ' Setting the flag before the saves means the posted state is written by the
                ' header Update just below.
                CheckBoxPosted.Checked = True

                ' Pending grid and field edits in all three binding sources are committed first,
                ' so the Updates send them with the posted flag.
                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceExp.EndEdit()

                ' Header, detail and expense tables are saved in that order, one Update each. If a
                ' later Update throws, the earlier ones have already been written.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                RefreshTotals()

                ' With the flag now set, UpdateReadOnlyStatus locks arrears, the explanation box
                ' and the document date.
                UpdateReadOnlyStatus()

                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready" : Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub


    ''' <summary>
    ''' Sends every click on the posted checkbox to PostTran, which reads the checkbox's Checked
    ''' value to decide whether to post or unpost.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ''' <summary>
    ''' Sets control colours and editability from the posted and cancelled checkboxes and the user's
    ''' rights. It is called after loading, posting and unposting.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try
            ' Posted documents: green label, and arrears, navigator, explanation and date all
            ' locked, whatever the user's rights.
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = System.Drawing.Color.Green
                DataGridViewBillDetails.Columns("arrears").ReadOnly = True
                BindingNavigatorBillingDetail.Enabled = 0
                TextBoxExplanation.ReadOnly = True
                DateTimePickerDocDate.Enabled = 0
            Else
                CheckBoxPosted.ForeColor = System.Drawing.Color.DimGray
                ' On an unposted document, arrears can be edited only by an admin or a user with
                ' AddRight.
                If Module1.gbAdminStatus = True Or AddRight = True Then
                    DataGridViewBillDetails.Columns("arrears").ReadOnly = False
                Else
                    DataGridViewBillDetails.Columns("arrears").ReadOnly = True
                End If
                ' The explanation box can be edited only when it already holds text. An empty
                ' explanation stays read-only.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If
                ' The document date follows the same rights rule as arrears: it is enabled for an
                ' admin or AddRight and disabled otherwise.
                If Module1.gbAdminStatus = True Or AddRight = True Then
                    DateTimePickerDocDate.Enabled = True
                Else
                    DateTimePickerDocDate.Enabled = 0
                End If

            End If

            ' The cancelled checkbox only changes colour, red when checked and grey otherwise, and
            ' does not lock anything here.
            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = System.Drawing.Color.Red
            Else
                CheckBoxCancelled.ForeColor = System.Drawing.Color.DimGray
            End If

            BindingNavigatorBillingDetail.Enabled = 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every click on the cancelled checkbox to CancelTran.
    ''' </summary>
    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

End Class
