' Keeps the detail lines of a hold-out withdrawal document in step with the database and posts or
' unposts the document. Picker dialogs point the current line at an account register or at a
' posted loan release, and the link record for the line is written only after the line is saved,
' so GetLastID can return its id. A loan pick can also add interest and service-fee lines. Every
' method works on the shared myDataSetTranDet table through myBindingSourceTranDet's current
' position. Posting credits one revolving-fund line for the net amount and writes an audit entry.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranWithdrawalHoldOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the debit and credit sums of every detail line, rounded to two places.
    ''' </summary>
    Private Sub RefreshTotals()
        ' Both boxes are set to zero first, so an empty table shows 0.00 and the sums are never
        ' taken.
        TextBoxTotalDebit.Text = FormatNumber(0, 2)
        TextBoxTotalCredit.Text = FormatNumber(0, 2)
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            ' Compute with an empty filter sums the column over the whole detail table, not just
            ' the visible grid rows.
            Dim total_debit As Double = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            Dim total_credit As Double = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")
            ' FormatNumber pads to two decimals with digit grouping; for example, a sum of 1234.5
            ' shows as 1,234.50.
            TextBoxTotalDebit.Text = FormatNumber(total_debit, 2)
            TextBoxTotalCredit.Text = FormatNumber(total_credit, 2)
        End If
    End Sub

    ''' <summary>
    ''' Checks the current detail line before it is tied to a check. It stops quietly without
    ''' rights, without a saved document (IDTran = 0) or on a posted document, and stops with a
    ''' message when there are no lines.
    ''' </summary>
    Private Sub UpdateChecks()
        ' Stops only when the user is neither an administrator nor holds AddRight. Either one lets
        ' the method go on, and the same test opens each editing method below.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The table row is found by the binding source's position, so the grid and table must list
        ' rows in the same order. A line whose credit is zero or negative is refused.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim client_id_compare As String = Nothing
        Dim account_name_check As String = Nothing
        Dim amount_check As Double = 0
        Dim check_in As String = Nothing
        Dim idcheck As String = Nothing
        Dim origin_idbank As String = Nothing
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            ' A line with no client cannot go on, because the client id is read next.
            If IsDBNull(.Item("idclient")) Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If client_id_compare = Nothing Then
                client_id_compare = .Item("idclient")
            ElseIf Not client_id_compare = .Item("idclient") Then
                MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            account_name_check = .Item("account_name")

            .Item("check_in") = check_in

        End With

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            .Item("idcheck") = idcheck
        End With

        RefreshTotals()
    End Sub

    ''' <summary>
    ''' In Visual Basic a String equals Nothing when it is Nothing or empty, so either value ends
    ''' the call before the totals are redrawn.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then Exit Sub
        RefreshTotals()
    End Sub

    ''' <summary>
    ''' Points the grid's current line at an account picked in fSelectAccountRegister. It replaces
    ''' any loan or account link, saves the line, adds the new account link, then redraws the
    ''' client's balance and available balance.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            Dim balance As Double
            Dim last_id As String

            ' Nothing changes unless the picker closes with OK. A cancel leaves the line and its
            ' links as they were.
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then

                'Critical operations. The Work Around -----------------------------------------------------------------------
                With dgvTranDet.CurrentRow

                    ' A line carries either a loan link or an account link. An existing loan link
                    ' is deleted by the line's idtrandet before the account fields are written.
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan").Value = Nothing
                    End If

                    ' An account picked again replaces the line's old account link.
                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then TrandetAccountDelete(.Cells("idtrandet").Value)

                    ' Every account field shown on the line comes from the picker's return values,
                    ' so the header and the line name the same client.
                    .Cells("idtran1").Value = IDTran
                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idaccount_register").Value = fSelectAccountRegister.idaccount_register_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return
                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return
                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return

                    ' Choosing an account clears any check tied to the line and zeroes the debit.
                    ' The amount is then entered again in the debit cell, which gets focus below.
                    .Cells("idcheck").Value = DBNull.Value
                    .Cells("doc_num_loan").Value = Nothing
                    .Cells("debit").Value = 0

                    ' The account's own hold-out is kept in a form field, because PostTran reuses
                    ' it when it redraws the available balance.
                    individual_hold_out_amount = fSelectAccountRegister.holdout_return

                    TextBoxClientCodeHead.Text = fSelectAccountRegister.client_code_return
                    TextBoxClientNameHead.Text = fSelectAccountRegister.client_name_return
                    ' The header client and Client_ID follow the last line picked, and
                    ' FillDataClientImage runs once the id is set.
                    Client_ID = fSelectAccountRegister.idclient_return

                    FillDataClientImage()

                    ' EndEdit pushes the grid edit into the DataTable. Without it the adapter
                    ' Update would not see the new values.
                    myBindingSourceTranDet.EndEdit()
                    ' The row is saved first so a new line gets its database id. A nonzero last_id
                    ' is used only for a line that has no idtrandet yet; a saved line keeps its own
                    ' idtrandet.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    last_id = GetLastID()
                    If Not last_id = 0 AndAlso IsDBNull(.Cells("idtrandet").Value) Then
                        TrandetAccountAdd(last_id, fSelectAccountRegister.idaccount_register_return)
                        .Cells("idtrandet").Value = last_id
                    Else
                        TrandetAccountAdd(.Cells("idtrandet").Value, fSelectAccountRegister.idaccount_register_return)
                    End If

                    ' A second save writes the idtrandet that was just put on the row.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' Focus moves to the debit cell of the same row, so the withdrawal amount is typed
                ' next.
                dgvTranDet.CurrentCell = dgvTranDet("debit", dgvTranDet.CurrentRow.Index)

                'Display Client Data
                balance = 0
                ' The balance is read for the account register just picked.
                balance = Get_Client_Account_Balance(fSelectAccountRegister.idaccount_register_return)
                LabelBalance.Text = FormatNumber(balance, 2)
                hold_out_amount = Get_HoldOutAmount(fSelectAccountRegister.Idgl4_return)

                ' Both hold-outs are subtracted and the result is rounded. For example, a balance
                ' of 5,000.00 less hold-outs of 1,000.00 and 500.00 leaves 3,500.00.
                available_balance = Math.Round(balance - (hold_out_amount + individual_hold_out_amount), 2)
                ' A negative result is shown as zero. For example, a balance of 1,200.00 against
                ' hold-outs of 1,500.00 shows 0.00.
                If available_balance < 0 Then available_balance = 0
                LabelAvailableBalance.Text = FormatNumber(available_balance, 2)

                FillDataClientImage()

            End If
        Catch ex As Exception
            ' Any failure is only shown. Saves and link changes made before it stay in the
            ' database.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Points the current line at a posted loan release picked in fSelectLoanPostedRelease. It
    ''' drops any account link and saves the line, then adds a zero-amount line for the loan's
    ''' interest and one for its service fee when they exist, each with its own loan link.
    ''' </summary>
    Private Sub UpdateLoanReference()

        Dim dtLoanCodeCashIn As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            Dim idgl4_post As String
            Dim loan_items As LOAN_PAYMENTS_ITEMS
            Dim last_position As Integer
            Dim last_id As String

            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' A line already tied to a check keeps its reference, so the loan picker never opens
            ' for it.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                Exit Sub
            End If

            If fSelectLoanPostedRelease.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The index of the last grid row is taken before any row is added. It later tells
                ' whether the edited line was the newest one.
                last_position = dgvTranDet.Rows.Count - 1

                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    ' An OK with no loan id ends the call. Exit Sub inside Try still runs the
                    ' Finally block.
                    If fSelectLoanPostedRelease.Idloan_return = Nothing Then
                        Exit Sub
                    Else
                        'delete account if any
                        If Not IsDBNull(.Item("doc_num_ar")) Then
                            TrandetAccountDelete(.Item("idtrandet"))
                            .Item("doc_num_ar") = Nothing
                        End If

                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return

                        ' Both amounts are reset, so the amount is entered again for the loan
                        ' line.
                        .Item("debit") = 0
                        .Item("credit") = 0

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        ' The line is saved before GetLastID, so the id asked for is the one
                        ' issued by that save.
                        last_id = GetLastID()
                        If Not last_id = 0 Then
                            TrandetLoanAdd(last_id, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If

                        ' Only the last grid row, the newly saved one, takes the returned id; an
                        ' earlier line keeps its own idtrandet.
                        If last_position = myBindingSourceTranDet.Position And Not last_id = 0 Then
                            .Item("idtrandet") = last_id
                        End If

                    End If

                End With

                idgl4_post = ""
                ' The loan's GL account id is what GetLoanInterest_ServiceFee uses to find the
                ' interest and service-fee accounts.
                idgl4_post = fSelectLoanPostedRelease.Idgl4_return

                loan_items = New LOAN_PAYMENTS_ITEMS
                loan_items = GetLoanInterest_ServiceFee(idgl4_post)

                'Interest
                If Not loan_items.Interest_code = "" Then

                    Dim myrowInterest As DataRow
                    myrowInterest = myDataSetTranDet.Tables(0).NewRow()
                    myrowInterest.Item("idtran") = IDTran
                    myrowInterest.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    myrowInterest.Item("idgl4") = loan_items.Interest_id
                    myrowInterest.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    myrowInterest.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    myrowInterest.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    myrowInterest.Item("gl4_code") = loan_items.Interest_code
                    myrowInterest.Item("gl4_name") = loan_items.Interest_name
                    myrowInterest.Item("debit") = 0
                    myrowInterest.Item("credit") = 0

                    ' The new row goes into the DataTable and is saved at once, so it gets a
                    ' database id before its loan link is written.
                    myDataSetTranDet.Tables(0).Rows.Add(myrowInterest)

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    ' MoveLast makes the new row current, and the With block takes that row once,
                    ' before GetLastID runs.
                    myBindingSourceTranDet.MoveLast()
                    With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                        last_id = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If Not last_id = 0 Then
                            TrandetLoanAdd(last_id, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = last_id
                    End With

                End If

                'Service Fee
                If Not loan_items.Service_Fee_code = "" Then

                    Dim myrowService_Fee As DataRow
                    myrowService_Fee = myDataSetTranDet.Tables(0).NewRow()
                    myrowService_Fee = myDataSetTranDet.Tables(0).NewRow()
                    myrowService_Fee.Item("idtran") = IDTran
                    myrowService_Fee.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    myrowService_Fee.Item("idgl4") = loan_items.Service_Fee_id
                    myrowService_Fee.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    myrowService_Fee.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    myrowService_Fee.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    myrowService_Fee.Item("gl4_code") = loan_items.Service_Fee_code
                    myrowService_Fee.Item("gl4_name") = loan_items.Service_Fee_name
                    myrowService_Fee.Item("debit") = 0
                    myrowService_Fee.Item("credit") = 0

                    myDataSetTranDet.Tables(0).Rows.Add(myrowService_Fee)

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    myBindingSourceTranDet.MoveLast()
                    With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                        last_id = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If Not last_id = 0 Then
                            TrandetLoanAdd(last_id, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = last_id
                    End With

                End If

                ' Focus moves to the credit cell of the current row.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The local table, adapter and command are disposed on every path, including the early
            ' exits and errors.
            dtLoanCodeCashIn.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts a blank detail line for a saved, unposted document. The line is added to the
    ''' DataTable only and reaches the database at the next adapter Update.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' Once the grid holds a row, no further line is started here.
            If dgvTranDet.RowCount >= 1 Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                ' A last line that has no GL account yet also blocks a new one, so unfinished
                ' lines do not pile up.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) Then
                    Exit Sub
                End If
            End If

            Dim rowTranDet As DataRow
            rowTranDet = myDataSetTranDet.Tables(0).NewRow()
            rowTranDet.Item("idtran") = IDTran
            ' The string "0" is converted to the column's type when it is stored in the DataRow.
            rowTranDet.Item("debit") = "0"
            rowTranDet.Item("credit") = "0"

            myDataSetTranDet.Tables(0).Rows.Add(rowTranDet)

            myBindingSourceTranDet.MoveLast()
            ' The cursor lands on the new row's doc_num_ar cell, where an account reference is
            ' chosen first.
            dgvTranDet.CurrentCell = dgvTranDet("doc_num_ar", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Posts or unposts the document depending on CheckBoxPosted. Unposting needs an administrator
    ''' and a document date that passes Compare_SystemDate_DocDate. Posting removes empty lines,
    ''' rebuilds the revolving-fund line for the net withdrawal, saves all three tables and writes
    ''' an audit entry.
    ''' </summary>
    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then 'UnPost
                ' Only an administrator may unpost; AddRight alone is not enough.
                If gbAdminStatus = False Then Exit Sub
                If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
                    MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                    Exit Sub
                End If
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' Unposting saves only the header. The detail lines, including the fund line
                    ' from the last post, stay in the database.
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    ' The audit text is "#" plus the document number, then " / " and the document
                    ' date in yyyy-MMM-dd form, logged under "WD".
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "WD", audit_str)
                End If
            Else 'Post
                If IDTran = 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If

                Dim idtrandet As String
                Dim debit_total As Integer = 0

                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the deletes and saves run.
                    Application.DoEvents()

                    'Delete all zeros
                    Dim rowTranDet_Check As DataRow() = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                    ' Lines with zero debit and zero credit are found first. Each one is then
                    ' removed through the binding source by its idtrandet, so the grid stays in
                    ' step.
                    If rowTranDet_Check.Count > 0 Then
                        For i As Integer = 0 To rowTranDet_Check.Count - 1
                            Dim idtrandet_zero As String = rowTranDet_Check(i).Item("idtrandet")
                            Dim position_zero As Integer = myBindingSourceTranDet.Find("idtrandet", idtrandet_zero)
                            ' Find returns -1 when no row matches, and such a row is skipped.
                            If position_zero >= 0 Then myBindingSourceTranDet.RemoveAt(position_zero)
                        Next
                        myBindingSourceTranDet.EndEdit()
                        ' The removals are saved here, so they stay in the database even if a
                        ' check below ends the post.
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If

                    ' When every line was empty, nothing is left to post.
                    If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                        MsgBox("Nothing to Post", MsgBoxStyle.Exclamation, Me.Text)
                        Exit Sub
                    End If

                    Dim rev_fund As GL_INFO
                    rev_fund = GetRevolvingFund()
                    ' A fund line from an earlier post is removed and saved, so a new one can be
                    ' built from the current totals. Find returns only the first matching row.
                    Dim position As Integer = myBindingSourceTranDet.Find("idgl4", rev_fund.idgl4)
                    If position >= 0 Then
                        myBindingSourceTranDet.Position = position
                        myBindingSourceTranDet.RemoveCurrent()
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If

                    Dim total_withdrawal As Double = 0
                    Dim debitTotal As Double = 0
                    Dim creditTotal As Double = 0
                    ' Both sums are rounded to two places before they are compared, so float
                    ' leftovers do not count.
                    debitTotal = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    creditTotal = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    If debitTotal = 0 And creditTotal = 0 Then
                        MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    Else
                        ' For example, debits of 1,500.00 and credits of 200.00 give a withdrawal
                        ' of 1,300.00.
                        total_withdrawal = Math.Round(debitTotal - creditTotal, 2)

                        ' Only a negative net amount is refused; equal totals give zero and go on.
                        If total_withdrawal < 0 Then
                            MsgBox("Withdrawal must be greater than zero.", MsgBoxStyle.Information, Me.Text)
                            Exit Sub
                        Else
                            Dim balance As Double

                            Dim rowTranDet As DataRow
                            ' The fund line is credited with the net amount, so the document
                            ' balances. In the example above, both debit and credit total
                            ' 1,500.00.
                            rowTranDet = myDataSetTranDet.Tables(0).NewRow()
                            rowTranDet.Item("idtran") = IDTran
                            rowTranDet.Item("idgl4") = rev_fund.idgl4
                            rowTranDet.Item("gl4_code") = rev_fund.gl4_code
                            rowTranDet.Item("gl4_name") = rev_fund.gl4_name
                            rowTranDet.Item("debit") = 0
                            rowTranDet.Item("credit") = total_withdrawal
                            myDataSetTranDet.Tables(0).Rows.Add(rowTranDet)

                            ' The fund line is saved first, so this id is the one issued for it.
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            idtrandet = GetLastID()
                            myBindingSourceTranDet.MoveLast()
                            ' The id is put on the last row, the fund line just added, so the
                            ' saves below refer to the saved record.
                            myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet") = idtrandet

                            ' Posted is set before the header is saved, so the saved header
                            ' carries the posted state.
                            CheckBoxPosted.Checked = True

                            myBindingSourceTran.EndEdit()
                            myBindingSourceTranDet.EndEdit()
                            myBindingSourceExp.EndEdit()
                            ' The header, the detail lines and the myDataSetExp table are saved in
                            ' that order.
                            myAdapterTran.Update(myDataSetTran.Tables(0))
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            myAdapterExp.Update(myDataSetExp.Tables(0))

                            RefreshTotals()
                            UpdateReadOnlyStatus()

                            balance = 0
                            balance = Get_Client_Account_Balance(fSelectAccountRegister.idaccount_register_return)
                            LabelBalance.Text = FormatNumber(balance, 2)

                            ' Both hold-outs are subtracted, using the account chosen last on this
                            ' form.
                            available_balance = Math.Round(balance - (hold_out_amount + individual_hold_out_amount), 2)
                            ' A negative available balance is shown as zero, as in
                            ' UpdateAccountReference.
                            If available_balance < 0 Then available_balance = 0
                            LabelAvailableBalance.Text = FormatNumber(available_balance, 2)

                            audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                            audit_reference = "#" & TextBoxDocNum.Text
                            audit_activity = "POSTED"
                            audit_str = audit_reference & " / " & audit_doc_date
                            ' The posting is logged with the same reference and date text as an
                            ' unpost, under the activity "POSTED".
                            Add_Audit_Trail(audit_activity, "WD", audit_str)

                            MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failure is only shown, and the deletes and saves made before it are not undone.
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset and focus returns to the grid on every path, including each Exit
            ' Sub inside Try.
            Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the Posted box is the only trigger shown for PostTran, which reads the box's
    ''' Checked value to decide whether to post or unpost.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click

        PostTran()

    End Sub

End Class
