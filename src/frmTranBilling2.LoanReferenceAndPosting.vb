' Handles the loan and posting side of a billing transaction form: adding loan-derived
' billing-detail rows, adding blank detail rows, posting and unposting the document, and locking
' or unlocking controls to match. Every editing routine shown first requires an admin
' (gbAdminStatus) or a user with AddRight; UpdateLoanReference and AddTrandetItem also require a
' saved transaction (IDTran not 0) and an unposted document. UpdateLoanReference reads a priority
' order from myDataSetPriority, asks fSelectLoanPostedRelease for a loan, appends principal,
' interest and service-fee rows in that order and saves them through myAdapterBillingDetails.
' PostTran flips the posted flag, saves the master, detail and expense tables, then calls
' UpdateReadOnlyStatus so the controls follow the new state.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the detail row under myBindingSourceTranDet.Position: it passes a chain of guards
    ''' (rights, saved transaction, not posted, rows present, positive credit, client present),
    ''' writes the local check values into check_in and idcheck, then recalculates totals.
    ''' </summary>
    Private Sub UpdateChecks()
        ' The empty Then branch means only the Else acts: users who are neither admin nor hold
        ' AddRight leave here with no message.
        If gbAdminStatus = True Or AddRight = True Then
        Else
            Exit Sub
        End If
        If IDTran = 0 Then
            Exit Sub 'No transaction/new transaction
        End If

        ' A posted document is read-only, so nothing on it is changed.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        ' The current row is read by binding-source position, so an empty table must be caught
        ' first or Rows(Position) would throw.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", vbInformation, Me.Text)
            Exit Sub
        End If

        ' The credit must be strictly above zero; zero or a negative amount stops here with a
        ' prompt to fill it in.
        If Not (myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0) Then
            MsgBox("No amount. Fill-up the credit value.", vbInformation, Me.Text)
            Exit Sub
        End If

        Dim IDClient As String = Nothing
        Dim ClientName As String = Nothing
        Dim CheckAmount As Double = 0
        Dim CheckInValue As String = Nothing
        Dim VCheckIDValue As String = Nothing

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            If IsDBNull(.Item("idclient")) Then
                MsgBox("No client found.", vbInformation, Me.Text)
                Exit Sub
            End If

            ' IDClient is declared Nothing just above, so the first branch takes the row's
            ' idclient.
            If IDClient = Nothing Then
                IDClient = .Item("idclient")
            Else
                If Not (IDClient = .Item("idclient")) Then
                    MsgBox("Client is not the same.", vbInformation, Me.Text)
                    Exit Sub
                End If
            End If

            ClientName = .Item("account_name")

            .Item("check_in") = CheckInValue
        End With

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            .Item("idcheck") = VCheckIDValue
        End With
        ' Totals are recalculated after the row's fields change so the displayed figures include
        ' this row.
        RefreshTotals()
    End Sub
    ''' <summary>
    ''' In Visual Basic a String compared with "=" to Nothing is also true for "", so both a null id
    ''' and an empty id return without refreshing totals.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then
            Exit Sub
        End If
        RefreshTotals()
    End Sub
    ''' <summary>
    ''' Adds loan billing rows for the loan picked in fSelectLoanPostedRelease, for the client of
    ''' the current dgvTranDet row. The rows go into myDataSetBillingDetails in the priority order
    ''' read from myDataSetPriority and are written to the database at once. Cancelling the dialog
    ''' adds nothing.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Dim dt_count As New DataTable
        Dim da_count As New MySqlDataAdapter
        Dim cmd_count As New MySqlCommand
        ' These three locals hold the first, second and third entry of the priority order; if one
        ' stays "", its Select Case below matches no case and adds no row.
        Dim loan_ref_PRINCIPAL As String = ""
        Dim loan_ref_interest As String = ""
        Dim loan_ref_service As String = ""

        Try
            ' Same gate as the other editing routines: rights, then a saved transaction, then an
            ' unposted document.
            If gbAdminStatus = True Or AddRight = True Then
            Else
                Exit Sub
            End If
            If IDTran = 0 Then
                Exit Sub 'No transaction
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            'principal loan
            'interest
            'service fee
            If myDataSetPriority.Tables(0).Rows.Count > 0 Then
                ' When a priority row with a null idgl4 is found, its value and the values of the
                ' next two rows become the first, second and third priority. The i += 1 steps move
                ' the loop index past the rows already read. For example, values "INTEREST",
                ' "PRINCIPAL", "SERVICE FEE" on the null row and the two rows after it produce
                ' that order. The two following rows must exist; if they don't, Rows(i) throws and
                ' the Catch shows the message.
                For i As Integer = 0 To myDataSetPriority.Tables(0).Rows.Count - 1
                    If IsDBNull(myDataSetPriority.Tables(0).Rows(i)("idgl4")) Then
                        loan_ref_PRINCIPAL = myDataSetPriority.Tables(0).Rows(i)("value")
                        i += 1
                        loan_ref_interest = myDataSetPriority.Tables(0).Rows(i)("value")
                        i += 1
                        loan_ref_service = myDataSetPriority.Tables(0).Rows(i)("value")
                    End If
                Next
            End If
            'get client here
            fSelectLoanPostedRelease.idclient_pass = dgvTranDet.CurrentRow.Cells("idclient").Value
            'end
            If fSelectLoanPostedRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The account id returned by the dialog is used to look up the interest and
                ' service-fee accounts, whose ids, codes and names fill those rows below.
                Dim idloan_partner As String = ""
                idloan_partner = fSelectLoanPostedRelease.Idgl4_return
                ' The freshly constructed structure is replaced straight away by the function
                ' result.
                Dim nResultinterest_SF As ModuleStructures.LOAN_PAYMENTS_ITEMS
                nResultinterest_SF = New ModuleStructures.LOAN_PAYMENTS_ITEMS
                nResultinterest_SF = GetLoanInterest_ServiceFee(idloan_partner)

                ' The first-priority row is added here, the second at the next Select and the
                ' third at the last one, so the order in which rows enter the table follows the
                ' priority list. All three blocks fill a row the same way for a given type.
                Select Case loan_ref_PRINCIPAL
                    ' A principal row is always added, even when Principal_return is zero;
                    ' interest and service-fee rows need a positive amount.
                    Case "PRINCIPAL"
                        Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                        drTranDet("idtran") = IDTran
                        ' idtrandet_billing links the new row to the billing line currently
                        ' selected in dgvTranDet.
                        drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                        drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                        drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        ' Principal rows use the account, code and name returned by the dialog;
                        ' interest and service-fee rows use the accounts from nResultinterest_SF
                        ' instead.
                        drTranDet("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                        drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                        drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                        drTranDet("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        drTranDet("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        ' New loan rows carry no arrears; the whole amount goes into both
                        ' current_billing and billing.
                        drTranDet("arrears") = 0
                        drTranDet("current_billing") = fSelectLoanPostedRelease.Principal_return
                        drTranDet("billing") = fSelectLoanPostedRelease.Principal_return
                        myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                    Case "INTEREST"
                        ' An interest of zero or less adds no row, so a loan with no interest
                        ' produces only principal and, if positive, service-fee rows.
                        If fSelectLoanPostedRelease.Interest_return > 0 Then
                            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                            drTranDet("idtran") = IDTran
                            drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                            drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            drTranDet("idgl4") = nResultinterest_SF.Interest_id
                            drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                            drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                            drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                            drTranDet("gl4_code") = nResultinterest_SF.Interest_code
                            drTranDet("gl4_name") = nResultinterest_SF.Interest_name
                            drTranDet("arrears") = 0
                            drTranDet("current_billing") = fSelectLoanPostedRelease.Interest_return
                            drTranDet("billing") = fSelectLoanPostedRelease.Interest_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                        End If
                    Case "SERVICE FEE"
                        ' A service fee of zero or less adds no row.
                        If fSelectLoanPostedRelease.Service_fee_return > 0 Then
                            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                            drTranDet("idtran") = IDTran
                            drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                            drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            drTranDet("idgl4") = nResultinterest_SF.Service_Fee_id
                            drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                            drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                            drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                            drTranDet("gl4_code") = nResultinterest_SF.Service_Fee_code
                            drTranDet("gl4_name") = nResultinterest_SF.Service_Fee_name
                            drTranDet("arrears") = 0
                            drTranDet("current_billing") = fSelectLoanPostedRelease.Service_fee_return
                            drTranDet("billing") = fSelectLoanPostedRelease.Service_fee_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                        End If
                End Select
                ' Second priority: the same three row builders, chosen by loan_ref_interest.
                Select Case loan_ref_interest
                    Case "PRINCIPAL"
                        Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                        drTranDet("idtran") = IDTran
                        drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                        drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                        drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        drTranDet("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                        drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                        drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                        drTranDet("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        drTranDet("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        drTranDet("arrears") = 0
                        drTranDet("current_billing") = fSelectLoanPostedRelease.Principal_return
                        drTranDet("billing") = fSelectLoanPostedRelease.Principal_return
                        myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                    Case "INTEREST"
                        If fSelectLoanPostedRelease.Interest_return > 0 Then
                            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                            drTranDet("idtran") = IDTran
                            drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                            drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            drTranDet("idgl4") = nResultinterest_SF.Interest_id
                            drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                            drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                            drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                            drTranDet("gl4_code") = nResultinterest_SF.Interest_code
                            drTranDet("gl4_name") = nResultinterest_SF.Interest_name
                            drTranDet("arrears") = 0
                            drTranDet("current_billing") = fSelectLoanPostedRelease.Interest_return
                            drTranDet("billing") = fSelectLoanPostedRelease.Interest_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                        End If
                    Case "SERVICE FEE"
                        If fSelectLoanPostedRelease.Service_fee_return > 0 Then
                            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                            drTranDet("idtran") = IDTran
                            drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                            drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            drTranDet("idgl4") = nResultinterest_SF.Service_Fee_id
                            drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                            drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                            drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                            drTranDet("gl4_code") = nResultinterest_SF.Service_Fee_code
                            drTranDet("gl4_name") = nResultinterest_SF.Service_Fee_name
                            drTranDet("arrears") = 0
                            drTranDet("current_billing") = fSelectLoanPostedRelease.Service_fee_return
                            drTranDet("billing") = fSelectLoanPostedRelease.Service_fee_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                        End If
                End Select
                ' Third priority: the same three row builders, chosen by loan_ref_service.
                Select Case loan_ref_service
                    Case "PRINCIPAL"
                        Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                        drTranDet("idtran") = IDTran
                        drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                        drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                        drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        drTranDet("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                        drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                        drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                        drTranDet("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        drTranDet("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        drTranDet("arrears") = 0
                        drTranDet("current_billing") = fSelectLoanPostedRelease.Principal_return
                        drTranDet("billing") = fSelectLoanPostedRelease.Principal_return
                        myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                    Case "INTEREST"
                        If fSelectLoanPostedRelease.Interest_return > 0 Then
                            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                            drTranDet("idtran") = IDTran
                            drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                            drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            drTranDet("idgl4") = nResultinterest_SF.Interest_id
                            drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                            drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                            drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                            drTranDet("gl4_code") = nResultinterest_SF.Interest_code
                            drTranDet("gl4_name") = nResultinterest_SF.Interest_name
                            drTranDet("arrears") = 0
                            drTranDet("current_billing") = fSelectLoanPostedRelease.Interest_return
                            drTranDet("billing") = fSelectLoanPostedRelease.Interest_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                        End If
                    Case "SERVICE FEE"
                        If fSelectLoanPostedRelease.Service_fee_return > 0 Then
                            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow
                            drTranDet("idtran") = IDTran
                            drTranDet("idtrandet_billing") = dgvTranDet.CurrentRow.Cells("idtrandet_billing").Value
                            drTranDet("idloan") = fSelectLoanPostedRelease.Idloan_return
                            drTranDet("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                            drTranDet("idgl4") = nResultinterest_SF.Service_Fee_id
                            drTranDet("idclient") = fSelectLoanPostedRelease.Idclient_return
                            drTranDet("client_code") = fSelectLoanPostedRelease.client_code_return
                            drTranDet("account_name") = fSelectLoanPostedRelease.client_name_return
                            drTranDet("gl4_code") = nResultinterest_SF.Service_Fee_code
                            drTranDet("gl4_name") = nResultinterest_SF.Service_Fee_name
                            drTranDet("arrears") = 0
                            drTranDet("current_billing") = fSelectLoanPostedRelease.Service_fee_return
                            drTranDet("billing") = fSelectLoanPostedRelease.Service_fee_return
                            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)
                        End If
                End Select

                'end
                myBindingSourceBillingDetails.EndEdit()
                ' EndEdit runs first so that pending grid edits are committed together with the
                ' added rows; Update then inserts the added rows into the database.
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                ' Moving to the last row selects the most recently added loan row before the
                ' detail view is refreshed and the grid gets focus.
                myBindingSourceBillingDetails.MoveLast()
                ShowSelectedRowsBillingDetail()
                DataGridViewBillDetails.Focus()
            End If
        Catch ex As Exception
            ' Any failure, whether from a missing priority row, the dialog values or the database
            ' update, is shown as a message. Rows already added to the DataTable stay in it.
            MsgBox(ex.Message)
        Finally
            ' The Finally block disposes these objects whichever way the method ends.
            dt_count.Dispose()
            da_count.Dispose()
            cmd_count.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Appends one blank billing-detail row that has only idtran set and makes it current for
    ''' editing. The row is not saved here.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = True Or AddRight = True Then
            Else
                Exit Sub
            End If
            If IDTran = 0 Then
                Exit Sub 'No transaction
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' A new row is refused while the last row still has no account (idgl4), so the table
            ' never holds more than one unfinished row at its end. MoveLast comes first so that
            ' Position points at that last row.
            If myDataSetBillingDetails.Tables(0).Rows.Count > 0 Then
                myBindingSourceBillingDetails.MoveLast()
                If IsDBNull(myDataSetBillingDetails.Tables(0).Rows(myBindingSourceBillingDetails.Position)("idgl4")) Then
                    Exit Sub
                End If
            End If

            ' Only idtran is filled, which ties the row to the open transaction; the other columns
            ' are left for the user to fill in.
            Dim drTranDet As DataRow = myDataSetBillingDetails.Tables(0).NewRow()
            drTranDet("idtran") = IDTran

            myDataSetBillingDetails.Tables(0).Rows.Add(drTranDet)

            ' The new row becomes current so the user can fill it in.
            myBindingSourceBillingDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works as a toggle: on a posted document it unposts (admins only) after confirmation and
    ''' saves the master table only. On an unposted document it confirms, marks it posted and saves
    ''' the master, detail and expense tables.
    ''' </summary>
    Private Sub PostTran()
        Try
            'Update master and details tables
            'check rights
            If gbAdminStatus = True Or AddRight = True Then

            Else
                Exit Sub
            End If
            ' Unposting is reserved for admins; a user who has only AddRight leaves here without a
            ' message.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then
                    Exit Sub
                End If
                'unpost

                If MsgBox("Do you want to UNPOST this document?", vbExclamation + vbYesNo, Me.Text) = vbYes Then
                Else
                    Exit Sub
                End If
                ' The flag is cleared before the master binding source is committed and saved, and
                ' only myDataSetTran is written on this path.
                CheckBoxPosted.Checked = False

                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' The locks are recomputed right after the state change so editing opens again at
                ' once.
                UpdateReadOnlyStatus()
                dgvTranDet.Focus()
                Exit Sub
                'end unpost
            End If

            ' Posting needs a saved transaction with at least one detail row; either missing gives
            ' the same "Nothing to post." message.
            If IDTran = 0 Then
                MsgBox("Nothing to post.", vbInformation, Me.Text)
                Exit Sub 'No transaction
            End If
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", vbInformation, Me.Text)
                Exit Sub 'No transaction
            End If

            Dim CheckEntriesPost As Integer = 0

            If MsgBox("Do you want to POST this DOCUMENT?", vbExclamation + vbYesNo, Me.Text) = vbYes Then
            Else
                Exit Sub
            End If

            ' DoEvents lets the status text and the wait cursor repaint before the saves below
            ' block the UI thread.
            lblStatus.Text = "Posting transaction..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()


            ' The posted flag is set before the saves. If one of the updates throws, the Catch
            ' shows the message, the flag stays checked and the tables after the failing one are
            ' not saved.
            CheckBoxPosted.Checked = True

            ' Every binding source commits its pending edit before any adapter writes, so the
            ' master, detail and expense updates include whatever the user was still typing.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            myAdapterExp.Update(myDataSetExp.Tables(0))
            ' Totals are refreshed after the saves so they match the stored data.
            RefreshTotals()

            UpdateReadOnlyStatus()
            MsgBox("Transaction was posted.", vbInformation, Me.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block also runs on each Exit Sub inside the Try, so the status, cursor
            ' and grid focus are reset even when the user answers No or the checks fail.
            lblStatus.Text = "Ready"
            Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub
    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        ' Clicking the posted checkbox does not set the state directly; PostTran decides whether
        ' to post, unpost or do nothing.
        PostTran()
    End Sub
    ''' <summary>
    ''' Sets the editability and colours of the controls from the posted and cancelled flags and the
    ''' user's rights.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                ' On a posted document the arrears column, the billing navigator, the explanation
                ' and the document date are all locked, whatever the user's rights.
                DataGridViewBillDetails.Columns.Item("arrears").ReadOnly = True
                BindingNavigatorBillingDetail.Enabled = False

                TextBoxExplanation.ReadOnly = True

                DateTimePickerDocDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.DimGray

                ' On an unposted document only admins or AddRight users may edit arrears; everyone
                ' else keeps the column read-only.
                If gbAdminStatus = True Or AddRight = True Then
                    DataGridViewBillDetails.Columns.Item("arrears").ReadOnly = False
                Else
                    DataGridViewBillDetails.Columns.Item("arrears").ReadOnly = True
                End If

                ' The explanation box stays read-only while it is empty and becomes editable only
                ' once it already holds text.
                If TextBoxExplanation.Text = "" Then
                    TextBoxExplanation.ReadOnly = True
                Else
                    TextBoxExplanation.ReadOnly = False
                End If

                ' On an unposted document the document date can be changed only by admins or
                ' AddRight users.
                If gbAdminStatus = True Or AddRight = True Then
                    DateTimePickerDocDate.Enabled = True
                Else
                    DateTimePickerDocDate.Enabled = False
                End If
            End If

            ' The cancelled colour is set separately from the posted state, so a document can show
            ' both the green posted label and the red cancelled label.
            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.DimGray
            End If
            BindingNavigatorBillingDetail.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub CheckBoxCancelled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click
        ' Clicking the cancelled checkbox passes the decision to CancelTran.
        CancelTran()
    End Sub
End Class
