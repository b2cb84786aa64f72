' Manages the loan form's disbursement voucher and post-dated checks (PDCs). Parameterized
' adapters load the transaction, voucher-detail, check and PDC tables. Dialogs pick a bank GL
' account, a check number and a PDC bank. One method adds the net-proceeds credit line to the
' voucher and another deletes the voucher. PDCs are built from amortization rows 1 onward with
' consecutive check numbers, replace the loan's earlier PDCs, and are then edited in a grid that
' keeps bank and amount cells in step. Form fields such as IDTran, IDBank, IDBankGL, IDCheck,
' IDBankPDC and CV_iddoc_num carry state between handlers, and the selection, add, delete and
' PDC-creation actions stop once CheckBoxPosted is checked.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            ' The dataset is emptied first so the fill builds a fresh "tran" table, and the
            ' binding source is then pointed at that new Tables(0) rather than at a table that was
            ' discarded.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            ' The document-number parameter is given Nothing here, so only the project and
            ' document-type values come from form state.
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")

            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' The Finally block restores the default cursor whether the fill succeeds or fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the stored-procedure command once with an input document number and a bit output
    ''' flag; Check_Tran_Exist looks these parameters up by name, so this must run before it.
    ''' </summary>
    Private Sub Set_Proc_Check_Tran_Exist()
        Try
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure
            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input
            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the document number, runs the procedure and reads the output flag; the result stays
    ''' False when the flag comes back as DBNull or when the call throws, after the error has been
    ''' shown.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean
        Dim status As Boolean = False

        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()
            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                status = CType(myCommandTranExist.Parameters("@_tran_exist").Value, Boolean)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return status
    End Function

    ''' <summary>
    ''' Reloads the voucher detail lines for one transaction id; AddCheckItem appends to this
    ''' dataset's Tables(0), so this fill must have happened before a check line can be added.
    ''' </summary>
    Private Sub FillData_TranDetCV(ByVal id As Integer)
        Try
            myDataSetTranDetCV.Tables.Clear()
            myAdapterTranDetCV.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDetCV.Fill(myDataSetTranDetCV, "trandet")
            myBindingSourceTranDetCV.DataSource = myDataSetTranDetCV.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose the bank GL account from fSelectGL, but only for an unposted loan whose
    ''' transaction grid has rows.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If Me.dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' After a successful pick, IDBank is set to 0 and only the GL account id and its
                ' name are kept; SelectCheckNumber refuses to run while IDBank is 0.
                IDBank = 0
                IDBankGL = CInt(fSelectGL.Idgl4_return)
                TextBoxBank.Text = fSelectGL.gl4_name_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBank.Click
        SelectBank_Our()
    End Sub

    ''' <summary>
    ''' Appends the check's credit line to the voucher and links the voucher to the loan; it needs
    ''' add rights or admin status, an existing IDTran, an unposted loan and at least one
    ''' transaction-detail row.
    ''' </summary>
    Private Sub AddCheckItem()

        Try
            ' Both flags must be False to block, so either admin status or add rights alone lets
            ' the method continue.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If dgvTranDet.Rows.Count > 0 Then
                If Not IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) Then
                    Dim debitX As Double = 0
                    ' Net proceeds are rounded to cents, e.g. "1234.567" becomes 1234.57; text
                    ' that is not a number makes CDbl throw, which the Catch reports.
                    debitX = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)

                    If debitX > 0 Then
                        ' The line credits the selected bank GL account for the full net proceeds
                        ' with a zero debit, and is saved to the database at once through the
                        ' detail adapter.
                        Dim NewRowCheck As DataRow = myDataSetTranDetCV.Tables(0).NewRow
                        NewRowCheck("idtran") = IDTran
                        NewRowCheck("idgl4") = IDBankGL
                        NewRowCheck("debit") = 0
                        NewRowCheck("credit") = debitX
                        myDataSetTranDetCV.Tables(0).Rows.Add(NewRowCheck)
                        myBindingSourceTranDetCV.EndEdit()
                        myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                        ' The loan's first row then gets the voucher's idtran and is saved, which
                        ' is how the loan and voucher stay linked.
                        myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Else
                        MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Picks a check number for the bank in IDBank and stores both its id and its display text; it
    ''' is skipped for posted loans and when the grid is empty.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If Me.dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
                Exit Sub
            End If

            fSelectCheckNumber.idbank_our_pass = IDBank

            If fSelectCheckNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                IDCheck = CInt(fSelectCheckNumber.idcheck_num_return)
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonCheckNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click
        ' When the no-check box is ticked, no check number is picked at all.
        If CheckBoxNocheck.Checked = True Then
            Exit Sub
        End If
        SelectCheckNumber()
    End Sub

    ''' <summary>
    ''' Reloads the check rows for one transaction, using the same clear, fill and rebind pattern as
    ''' the other loaders.
    ''' </summary>
    Private Sub FillData_Check(ByVal id As Integer)
        Try
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        ' An empty CV_iddoc_num means no voucher has been created yet.
        If CV_iddoc_num <> "" Then
            Dim fSelectVoucher As New frmTranZALVATIA_View
            fSelectVoucher.iddoc_num_pass = CV_iddoc_num
            fSelectVoucher.ShowDialog()
            ' The viewer is shown modally and disposed as soon as it closes, and RefreshLoan then
            ' reloads the loan on this form.
            fSelectVoucher.Dispose()

            RefreshLoan()
        Else
            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Text)
        End If
    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click
        Delete_CV()
    End Sub


    ''' <summary>
    ''' Removes the voucher and undoes its links. The tran row is deleted, its document number is
    ''' released, the loan's idtran is cleared and the chosen check is released.
    ''' </summary>
    Private Sub Delete_CV()
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Dim myCommandTran As New MySqlCommand
        Try
            If CV_iddoc_num <> "" Then
                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then

                    myCommandTran.Connection = myConn
                    myCommandTran.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    myCommandTran.Parameters.AddWithValue("@idtran", IDTran)
                    myCommandTran.ExecuteNonQuery()

                    ' This runs before CV_iddoc_num is cleared below, because it needs the number
                    ' being freed; ReSet_CheckUsed likewise needs IDCheck before it is reset.
                    DocumentUnUsed(CV_iddoc_num)

                    ' DBNull is written so the saved loan row no longer points at the deleted
                    ' transaction.
                    myDataSetLoan.Tables(0).Rows(0)("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ReSet_CheckUsed(IDCheck)

                    ' Resetting these ids lets the zero checks in AddCheckItem and
                    ' SelectCheckNumber treat the form as having no voucher and no bank again.
                    IDTran = Nothing
                    IDBank = Nothing
                    IDBankGL = Nothing
                    IDCheck = Nothing
                    CV_iddoc_num = ""

                    TextBoxBank.Text = ""
                    TextBoxCheckNumber.Text = ""
                    TextBoxCVDocNum.Text = ""

                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If
            Else
                MsgBox("No voucher to delete.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommandTran.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one post-dated check per instalment and replaces the loan's saved PDCs; it needs
    ''' rights, a saved loan, an unposted state, amortization rows, complete check, account and bank
    ''' fields, and a numeric count.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click

        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' The first amortization row (pay_order 0) is the opening balance, not an instalment.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < CDbl(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If TextBoxNumberCheckToIssue.Text = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' Existing PDCs for the loan are deleted in the same transaction as the save of the
            ' new rows, so both are kept or neither is.
            myTransaction = myConn.BeginTransaction()
            Dim myCommandPDCdelete As New MySqlCommand
            myCommandPDCdelete.Connection = myConn
            myCommandPDCdelete.Transaction = myTransaction
            myCommandPDCdelete.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommandPDCdelete.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommandPDCdelete.ExecuteNonQuery()
            myCommandPDCdelete.Dispose()

            With myDataSetAmortization.Tables(0)
                If .Rows.Count > 0 Then
                    ' DataTable.Clear drops rows without marking them deleted, so the adapter
                    ' update below inserts only the new rows; the old rows were already removed by
                    ' the SQL delete.
                    myDataSetPDC.Tables(0).Clear()
                    Dim bank_accountX As String = Trim(TextBoxBankAccount.Text)
                    Dim check_numberX As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
                    Dim idbankX As String = IDBankPDC
                    Dim ctr As Integer = 0
                    ctr = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

                    ' The loop starts at 1 to skip the opening-balance row, so check i takes
                    ' amortization row i's pay order, date, amount, principal and interest.
                    For i = 1 To ctr
                        Dim pay_noX As String = ""
                        Dim check_dateX As String = ""
                        Dim check_amountX As Double = 0
                        Dim principalX, interestX As Double
                        principalX = 0
                        interestX = 0

                        pay_noX = .Rows(i)("pay_order")
                        check_dateX = .Rows(i)("date_payment")
                        check_amountX = .Rows(i)("amount")
                        principalX = .Rows(i)("principal")
                        interestX = .Rows(i)("interest")
                        With myDataSetPDC.Tables(0)
                            Dim NewRowCheck As DataRow = .NewRow
                            NewRowCheck("pay_no") = pay_noX
                            NewRowCheck("idbank") = idbankX
                            NewRowCheck("bank_account") = bank_accountX
                            NewRowCheck("check_date") = check_dateX
                            NewRowCheck("check_number") = check_numberX
                            NewRowCheck("check_amount") = check_amountX
                            NewRowCheck("principal") = principalX
                            NewRowCheck("interest") = interestX
                            NewRowCheck("service_fee") = "0.00"
                            NewRowCheck("idloan") = Loan_ID
                            .Rows.Add(NewRowCheck)
                        End With

                        ' Check numbers are consecutive from the entered start, e.g. start 1001
                        ' with 3 checks gives 1001, 1002 and 1003.
                        check_numberX += 1
                    Next
                    ' Validate and EndEdit push any pending grid or control edit into the table
                    ' before the adapter writes it.
                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    myTransaction.Commit()
                    ' Clearing the variable after Commit means an exception raised later in this
                    ' block will not try to roll back a committed transaction.
                    myTransaction = Nothing

                    FillData_PDC()
                    RefreshTotals()
                End If
            End With

        Catch ex As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the loan's PDCs from the database and binds the grid to the refreshed table through
    ''' the binding source.
    ''' </summary>
    Private Sub FillData_PDC()
        Try
            'CHECK
            myDataSetPDC.Tables.Clear()
            myAdapterPDC.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterPDC.Fill(myDataSetPDC, "pdc")
            myBindingSourcePDC.DataSource = myDataSetPDC.Tables(0)
            DataGridViewPDC.DataSource = myBindingSourcePDC

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The chosen bank id goes into IDBankPDC, which ButtonCreatePDC_Click copies into every new
    ''' PDC row.
    ''' </summary>
    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only digits, backspace (8) and a single decimal point (46); any other key is
    ''' replaced so it is not typed. Nothing is filtered once the loan is posted.
    ''' </summary>
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then

            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            ' A second point is rejected when the text already contains one.
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then

                e.KeyChar = ""

            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the edited row's check amount as principal + interest + service fee. Each part is
    ''' rounded to cents and DBNull counts as 0, e.g. 1000 + 125.5 + 0 gives 1125.5.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With Me.DataGridViewPDC
            Dim interest_sum As Double = 0
            Dim principal As Double = 0
            Dim interest As Double = 0
            Dim service_fee As Double = 0

            principal = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            interest = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            service_fee = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)

            interest_sum = Math.Round(interest_sum + service_fee, 2)

            .CurrentRow.Cells("check_amount").Value = CDbl(principal + interest + service_fee)

        End With
    End Sub

    ''' <summary>
    ''' Double-clicking the bank name cell of an unposted row opens the bank picker and saves the
    ''' new bank for that check at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        With Me.DataGridViewPDC
            Dim drv As DataGridViewRow = .CurrentRow
            If drv.Cells("bankname").Selected = True Then
                If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()

                    With CType(myBindingSourcePDC.Current, DataRowView).Row
                        ' The binding source's current item gives the table row, so it matches
                        ' the clicked row even when the grid is sorted or filtered.
                        .Item("idbank") = fSelectBankPDC.Idbank_return
                        .Item("bankname") = fSelectBankPDC.bankname_return
                    End With

                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox across cells, so the handler is always removed first and
    ''' then re-added only for the service fee and check amount columns. This stops handlers from
    ''' stacking and leaves other columns unrestricted.
    ''' </summary>
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With Me.DataGridViewPDC
                Dim tb As TextBox = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter on the bank name cell does the same bank change as a double-click.
    ''' </summary>
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        Select Case e.KeyCode
            Case Keys.Enter
                With Me.DataGridViewPDC
                    Dim drv As DataGridViewRow = .CurrentRow
                    If drv.Cells("bankname").Selected = True Then
                        If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Application.DoEvents()

                            With CType(myBindingSourcePDC.Current, DataRowView).Row
                                ' The binding source's current item gives the table row, so it
                                ' matches the clicked row even when the grid is sorted or filtered.
                                .Item("idbank") = fSelectBankPDC.Idbank_return
                                .Item("bankname") = fSelectBankPDC.bankname_return
                            End With

                            Me.Validate()
                            myBindingSourcePDC.EndEdit()
                            myAdapterPDC.Update(myDataSetPDC.Tables(0))
                        End If
                    End If
                End With
                ' The Enter key is suppressed for every cell, so the grid's default move to the
                ' next row does not happen.
                e.SuppressKeyPress = True

        End Select
    End Sub


    ''' <summary>
    ''' Uses the same keystroke filter as the PDC check-number box: digits, backspace and one
    ''' decimal point.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then

            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) <> 0 Then

                e.KeyChar = ""

            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling validation on empty text keeps focus in the box until a count is entered.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        If TextBoxNumberCheckToIssue.Text = "" Then
            e.Cancel = True
        End If
    End Sub

End Class
