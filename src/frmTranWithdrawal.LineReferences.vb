' Keeps the detail lines of a withdrawal document in step with the database. It deletes the whole
' document, adds a blank line, links a line to an account register or a posted loan, and
' recomputes the debit and credit totals. Grid edits go through myBindingSourceTranDet into the
' first table of myDataSetTranDet, which myAdapterTranDet.Update writes out. Each linking routine
' saves first and only then calls GetLastID, so the new line's id can be passed to
' TrandetAccountAdd or TrandetLoanAdd. Editing routines share one guard order: the user needs
' admin status or AddRight, IDTran must be nonzero, and the document must not be posted.
Partial Public Class frmTranWithdrawal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The rights check exits only when both admin status and AddRight are false, so either one
    ''' allows the delete. Posted documents and an empty header table are left alone.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' Handles pending window messages so the form can repaint after the dialog closes
                ' and before the database work starts.
                Application.DoEvents()

                ' The number is read before the row is removed, so DocumentUnUsed gets the deleted
                ' document's number.
                Dim docnum As String = TextBoxDocNumID.Text

                ' Removing the current row only marks it in the dataset. The adapter Update after
                ' EndEdit is what sends the delete to the database.
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()

                myAdapterTran.Update(myDataSetTran.Tables(0))
                ' The matching document-number row is removed only when its table has rows, and
                ' the table is counted again after that removal to decide whether RefreshData
                ' runs.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then myBindingSourceDocNumUsed.RemoveCurrent()
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then RefreshData()

                DocumentUnUsed(docnum)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            ' A failure at any step shows the text built by ErrorMessage. Steps that ran before
            ' the failure are not undone.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally

        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub
    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
    End Sub
    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    ''' <summary>
    ''' Find returns the index of the first line whose idtrandet is DBNull, meaning a line never
    ''' saved (such as the blank line from AddTrandetItem), or -1 if none. Only that one line is
    ''' removed each time focus leaves the grid.
    ''' </summary>
    Private Sub dgvTranDet_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        Dim lastrow As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If lastrow >= 0 Then
            myBindingSourceTranDet.Position = lastrow
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Both totals are reset to 0.00 first, so an empty detail table still shows zeros. The
    ''' FormatNumber arguments give two decimals, a leading zero and parentheses for negatives, so
    ''' -5 shows as (5.00).
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim dtotaldebit As Double = 0D
        Dim dtotalcredit As Double = 0D

        ' An empty filter makes Compute sum every row in the table. For example, credits of 100
        ' and 250.5 give 350.50 in the credit box.
        dtotaldebit = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
        dtotalcredit = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")

        TextBoxTotalDebit.Text = FormatNumber(dtotaldebit, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCredit.Text = FormatNumber(dtotalcredit, 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    Private Sub UpdateChecks()
        '*************************************************************************************
        '* these are done in order
        '*************************************************************************************

        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' A header that has not been saved yet (IDTran of 0) has no lines to check.
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' Position is used directly as an index into the table's Rows, which assumes the binding
        ' source shows rows in table order. The current line must have a credit above zero.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim idclient As String = Nothing
        Dim query As String = Nothing
        Dim check_in As String = Nothing
        Dim dtransfer As String = Nothing

        '***********************
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            ' A line with no client cannot be checked.
            If IsDBNull(.Item("idclient")) = True Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' In Visual Basic, comparing a String to Nothing is also true for an empty string.
            If idclient = Nothing Then
                idclient = .Item("idclient")
            Else
                If idclient <> .Item("idclient") Then
                    MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If

            ' query, check_in and dtransfer are locals that get no other value in this method. So
            ' the current line's check_in and idcheck receive Nothing here, and then the totals
            ' are recomputed.
            query = .Item("account_name")
            .Item("check_in") = check_in
        End With
        '***********************

        '***********************
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            .Item("idcheck") = dtransfer
        End With
        '***********************
        RefreshTotals()
    End Sub

    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        ' Both Nothing and an empty string end the call before the totals are refreshed.
        If idcheck_in = Nothing Then Exit Sub
        RefreshTotals()
    End Sub

    ''' <summary>
    ''' Replaces the current line's account with one chosen in fSelectAccountRegister, then relinks
    ''' it and saves. A line can carry a loan or an account, so an existing loan link is removed
    ''' first.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            Dim balance As Double = 0
            Dim lastId As String

            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    If IsDBNull(.Cells("doc_num_loan").Value) = False Then
                        '*************************************************************************************************
                        '* unpost loan because account will be replaced --> will be posted again later
                        '*************************************************************************************************
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        ' The loan document number is cleared so the line no longer reads as a
                        ' loan line once the account is written.
                        .Cells("doc_num_loan").Value = Nothing
                    End If

                    ' An account picked again replaces the line's old account link.
                    If IsDBNull(.Cells("doc_num_ar").Value) = False Then TrandetAccountDelete(.Cells("idtrandet").Value)

                    ' Every account field comes from the dialog's return properties. Any earlier
                    ' check reference and debit amount are then cleared.
                    .Cells("idtran1").Value = IDTran
                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idaccount_register").Value = fSelectAccountRegister.idaccount_register_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return
                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return
                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return

                    .Cells("idcheck").Value = DBNull.Value
                    .Cells("doc_num_loan").Value = Nothing
                    .Cells("debit").Value = 0

                    ' The header client boxes and Client_ID follow the line's client, and
                    ' FillDataClientImage then shows that client's picture.
                    TextBoxClientCodeHead.Text = fSelectAccountRegister.client_code_return
                    TextBoxClientNameHead.Text = fSelectAccountRegister.client_name_return
                    Client_ID = fSelectAccountRegister.idclient_return

                    FillDataClientImage()


                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' Runs after the save above, so a line added by AddTrandetItem has an id to
                    ' link the account posting to. A nonzero lastId is used only for a line that
                    ' has no idtrandet yet; a saved line keeps its own idtrandet.
                    lastId = GetLastID()
                    ' lastId is a String compared with 0, so Visual Basic converts it to a number.
                    ' For example, "57" is nonzero, so an unsaved line is linked to 57 and its
                    ' cell takes 57.
                    If lastId <> 0 AndAlso IsDBNull(.Cells("idtrandet").Value) Then
                        TrandetAccountAdd(lastId, fSelectAccountRegister.idaccount_register_return)
                        .Cells("idtrandet").Value = lastId
                    Else
                        TrandetAccountAdd(.Cells("idtrandet").Value, fSelectAccountRegister.idaccount_register_return)
                    End If


                    ' A second save writes the idtrandet that may have just been put into the
                    ' cell.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With

                ' Focus moves to the debit cell of the same row, ready for the amount.
                dgvTranDet.CurrentCell = dgvTranDet("debit", dgvTranDet.CurrentRow.Index)

                balance = 0
                ' The chosen account register's balance is shown formatted like the totals.
                balance = Get_Client_Account_Balance(fSelectAccountRegister.idaccount_register_return)
                LabelBalance.Text = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Links the current line to a posted loan from fSelectLoanPostedRelease, then adds separate
    ''' zero-amount lines for the loan's interest and service fee GL accounts. Each added line is
    ''' saved and linked to the same loan through TrandetLoanAdd.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Dim dt As New DataTable
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A line that already carries an idcheck is left unchanged.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub ' dont update if has check in

            '***********************************************************************
            '** interest and service fee
            '***********************************************************************
            Dim gl4 As String
            Dim ArrayIntSerItem As LOAN_PAYMENTS_ITEMS
            Dim lastId As String

            '***********************************************************************
            '** loan
            '***********************************************************************
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' rowcount is the index of the last grid row. It is used below to tell whether the
                ' edited line is the last one.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    ' The line's account register link is removed so it can carry the loan
                    ' instead.
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        '*************************************************************************************************
                        '* unpost account register because account will be replaced -->> will be posted again later
                        '*************************************************************************************************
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
                    .Item("debit") = 0
                    .Item("credit") = 0

                    ' The line is saved before GetLastID is read, so a newly inserted line has an
                    ' id to link.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    lastId = GetLastID()
                    ' A nonzero lastId is linked to the loan. Otherwise the line's own idtrandet
                    ' is used.
                    If lastId <> 0 Then
                        TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                    Else
                        TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                    End If

                    ' Only the last line takes lastId as its idtrandet. For example, with 3 grid
                    ' rows rowcount is 2, so only position 2 is written.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ' The GL id of the loan's account selects the interest and service fee accounts.
                ' An empty code in the result means the loan has no such charge.
                ArrayIntSerItem = GetLoanInterest_ServiceFee(gl4)

                '***********************************************************************
                '* ADD INTEREST ITEM IF CURRENT LOAN HAS INTEREST
                '***********************************************************************
                If ArrayIntSerItem.Interest_code <> "" Then
                    ' The interest line copies the loan document and client from the dialog but
                    ' takes its GL from the interest item, with both amounts zero.
                    Dim interestrow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    With interestrow

                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Interest_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Interest_code
                        .Item("gl4_name") = ArrayIntSerItem.Interest_name
                        .Item("debit") = 0
                        .Item("credit") = 0


                        myDataSetTranDet.Tables(0).Rows.Add(interestrow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        ' After the save the new row is the last one, so moving last and rereading
                        ' currrow points at the interest line.
                        myBindingSourceTranDet.MoveLast()
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()

                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    ' The id returned by GetLastID is stored on the added line, so
                    ' dgvTranDet_Leave no longer treats it as unsaved.
                    currrow.Item("idtrandet") = lastId
                End If
                '***********************************************************************

                '***********************************************************************
                '* ADD SERVICE FEE ITEM IF CURRENT LOAN HAS SERVICE FEE
                '***********************************************************************
                If ArrayIntSerItem.Service_Fee_code <> "" Then
                    ' Built the same way as the interest line, but with the service fee GL.
                    Dim servicefeerow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    servicefeerow = myDataSetTranDet.Tables(0).NewRow

                    With servicefeerow
                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Service_Fee_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Service_Fee_code
                        .Item("gl4_name") = ArrayIntSerItem.Service_Fee_name
                        .Item("debit") = 0
                        .Item("credit") = 0

                        myDataSetTranDet.Tables(0).Rows.Add(servicefeerow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                        myBindingSourceTranDet.MoveLast()
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    ' The service fee line keeps the id returned by GetLastID for it.
                    currrow.Item("idtrandet") = lastId
                End If

                '***********************************************************************

                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            myAdapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds one blank line to the current document. It is kept in the dataset without being saved,
    ''' so its idtrandet stays DBNull until an account is linked.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' Nothing is added once the grid shows at least one row.
            If dgvTranDet.RowCount >= 1 Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    ' A last line with no GL account chosen blocks another blank line.
                    If IsDBNull(.Item("idgl4")) = True Then Exit Sub
                End With
            End If

            Dim newrow As DataRow = myDataSetTranDet.Tables(0).NewRow
            With newrow
                .Item("idtran") = IDTran
                ' The amounts are given as text, and the DataRow converts them to the column type,
                ' so the totals start at zero.
                .Item("debit") = "0"
                .Item("credit") = "0"

                myDataSetTranDet.Tables(0).Rows.Add(newrow)
                myBindingSourceTranDet.MoveLast()
                ' Focus moves to the new line's account document cell, where the next step is
                ' choosing an account.
                dgvTranDet.CurrentCell = dgvTranDet("doc_num_ar", dgvTranDet.CurrentRow.Index)
            End With

        Catch ex As Exception
            ' Any error shows only the exception message.
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
