' Handles the cheque voucher and post-dated cheque (PDC) parts of the housing loan form. It sets
' up and runs a stored procedure that reports whether a transaction exists for a document number.
' It loads and saves the cheque register and voucher detail rows for the current transaction, and
' builds a run of post-dated cheques from the amortization schedule. The bank and cheque choices
' made in the selection dialogs are kept in form fields (IDBank, IDBankGL, IDCheck, IDBankPDC),
' and later steps copy them into new rows. Many actions exit at once when CheckBoxPosted is
' checked, so a posted loan's voucher and cheques stay as they are.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the shared command for the stored procedure. The parameters are added to the
    ''' collection here, and Check_Tran_Exist looks them up by name, so this must run before any
    ''' call to Check_Tran_Exist. The empty input value is only a placeholder until each call sets
    ''' the real one.
    ''' </summary>
    Private Sub Set_Proc_Check_Tran_Exist()
        Try
            'BUILD COMMAND
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure

            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "") 'INPUT
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input

            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the document number into the prepared command, runs the procedure and reads the Bit
    ''' output parameter. The result is False when the output is DBNull, or when any error occurs,
    ''' after the error message is shown. An output of 1 gives True.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean
        Dim _return As Boolean = False
        Try
            'EXECUTE COMMAND
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()
            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                _return = CBool(myCommandTranExist.Parameters("@_tran_exist").Value)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        Return _return
    End Function

#Region "TRANDET CV"

    ''' <summary>
    ''' Clearing every table first lets Fill rebuild "trandet" as Tables(0), so rows from an earlier
    ''' transaction are not merged in. The binding source is then pointed at the new table, because
    ''' the old table object is no longer in the data set.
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

#End Region

    Private Sub SelectBank_Our()
        Try
            ' A bank can be chosen only while the loan is unposted and has at least one detail
            ' row.
            If CheckBoxPosted.Checked Then Exit Sub
            If dgvTranDet.RowCount <= 0 Then Exit Sub

            If fSelectBank.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the modal dialog closes and before the
                ' fields change.
                Application.DoEvents()
                ' A check number picked for another bank is dropped; it is picked again for this one.
                If IDBank <> fSelectBank.Idbank_return Then IDCheck = 0 : TextBoxCheckNumber.Text = ""
                IDBank = fSelectBank.Idbank_return
                ' IDBankGL is the ledger account that AddCheckItem credits with the net proceeds.
                IDBankGL = fSelectBank.Idgl4_return
                TextBoxBank.Text = fSelectBank.bankname_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBank.Click
        SelectBank_Our()
    End Sub

#Region "CHECK"

    ''' <summary>
    ''' Issues the cheque for the voucher and saves three tables in order: a cheque register row, a
    ''' credit line in the voucher detail, and the loan row's link to the transaction. Set_CheckUsed
    ''' then runs with the chosen cheque id. The method stops without a message unless the user has
    ''' admin or add rights, a transaction exists, the loan is unposted and detail rows exist.
    ''' </summary>
    Private Sub AddCheckItem()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' The client and payee come from the first detail row. If that row has no client,
            ' nothing is written.
            If dgvTranDet.Rows.Count > 0 AndAlso Not IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) Then
                Dim _net_proceeds As Double = 0
                ' Text that is not numeric makes CDbl throw, and the Catch below shows the
                ' message. For example, "1234.567" rounds to 1234.57.
                _net_proceeds = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)
                If _net_proceeds > 0 Then
                    'CHECK REGISTER
                    Dim NewRow As DataRow = myDataSetCheck.Tables(0).NewRow()
                    NewRow("idtran") = IDTran
                    NewRow("idbank_our") = IDBank
                    ' The cheque number text is left empty. The chosen cheque is identified by
                    ' idcheck_num, which comes from IDCheck.
                    NewRow("check_number") = ""
                    NewRow("idcheck_num") = IDCheck
                    NewRow("check_date") = GetServerDate()
                    NewRow("check_amount") = CDbl(_net_proceeds)
                    NewRow("idclient") = dgvTranDet.Rows(0).Cells("idclient").Value
                    NewRow("payee") = dgvTranDet.Rows(0).Cells("account_name").Value
                    ' Left keeps at most the first 30 characters of the company name.
                    NewRow("maker") = Microsoft.VisualBasic.Left(gsCompanyName, 30)
                    NewRow("deposited") = False
                    NewRow("cleared") = False
                    NewRow("cancelled") = False
                    myDataSetCheck.Tables(0).Rows.Add(NewRow)
                    ' EndEdit commits any pending bound-control edit before Update sends the added
                    ' row to the database.
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))
                    'TRAN
                    Dim NewRowCV As DataRow = myDataSetTranDetCV.Tables(0).NewRow()
                    NewRowCV("idtran") = IDTran
                    NewRowCV("idgl4") = IDBankGL
                    ' The bank's ledger account is credited with the full net proceeds, matching
                    ' the cheque amount above.
                    NewRowCV("debit") = 0
                    NewRowCV("credit") = CDbl(_net_proceeds)
                    myDataSetTranDetCV.Tables(0).Rows.Add(NewRowCV)
                    myBindingSourceTranDetCV.EndEdit()
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))
                    'LOAN
                    myDataSetLoan.Tables(0).Rows(0).Item("idtran") = IDTran
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    'set used
                    Set_CheckUsed(IDCheck)

                Else
                    MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information, Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SelectCheckNumber()
        Try
            ' The cheque list depends on the bank, so a bank must be chosen first. Otherwise the
            ' user gets a prompt instead of the dialog.
            If CheckBoxPosted.Checked Then Exit Sub
            If dgvTranDet.RowCount <= 0 Then Exit Sub
            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The bank id is handed to the dialog before ShowDialog, so it can offer only that
            ' bank's cheque numbers.
            fSelectCheckNumber.idbank_our_pass = IDBank
            If fSelectCheckNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' AddCheckItem uses IDCheck. The text box only shows the number to the user.
                IDCheck = fSelectCheckNumber.idcheck_num_return
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonCheckNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click
        SelectCheckNumber()
    End Sub

    ''' <summary>
    ''' Uses the same clear, fill and rebind steps as FillData_TranDetCV, filtered by transaction id
    ''' into a table named "check".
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
        ' An empty CV_iddoc_num means no voucher exists yet.
        If CV_iddoc_num <> "" Then
            Dim fCV As New frmTranCashDisbursementCheck_View
            fCV.iddoc_num_pass = CV_iddoc_num
            fCV.ShowDialog()
            ' The viewer is disposed once it closes, and RefreshLoan reloads the loan so the form
            ' shows whatever the viewer changed.
            fCV.Dispose()
            RefreshLoan()
        Else
            MsgBox("CV not yet created", MsgBoxStyle.Information, Text)
        End If
    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click
        Delete_CV()
    End Sub

    ''' <summary>
    ''' Removes the voucher. It deletes the tran row, passes the document number to DocumentUnUsed,
    ''' clears the loan's link, hands the cheque id to ReSet_CheckUsed, and then resets the form's
    ''' fields. Each step is its own database call.
    ''' </summary>
    Private Sub Delete_CV()
        If CheckBoxPosted.Checked Then Exit Sub

        Dim myCommand As New MySqlCommand

        Try
            If CV_iddoc_num <> "" Then
                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' The cheque id is read before the tran row is deleted, while IDTran still
                    ' refers to it.
                    Dim check_num_used As String = Get_IDCheck_Num(IDTran)
                    'delete tran
                    myCommand.Connection = myConn
                    myCommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    myCommand.Parameters.AddWithValue("@idtran", IDTran)
                    myCommand.ExecuteNonQuery()
                    DocumentUnUsed(CV_iddoc_num)

                    'update loan
                    myDataSetLoan.Tables(0).Rows(0).Item("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ReSet_CheckUsed(check_num_used)

                    'clear
                    IDTran = 0 : IDBank = 0 : IDBankGL = 0 : IDCheck = 0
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
            ' The command is disposed on every path, including when the user answers No.
            myCommand.Dispose()
        End Try
    End Sub

#End Region

#Region "PDC "

    ''' <summary>
    ''' Builds post-dated cheques from the amortization rows. The checks run in order: rights, a
    ''' saved loan, not posted, an existing schedule, complete bank and cheque fields, and then a
    ''' valid cheque count. Only after that does the user confirm and the transaction start.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If CheckBoxPosted.Checked Then Exit Sub
        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The starting cheque number, the account number and the bank are all required.
        If (TextBoxCheckNumberPDC.Text = "") Or ((TextBoxBankAccount.Text = "")) Or (TextBoxBankName.Text = "") Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' Stops when more checks are asked for than there are instalments. The first
        ' amortization row (pay_order 0) is the opening balance, not an instalment.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < CDbl(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' A count of zero is rejected here because the loop below would add no rows.
        If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub

            'CREATE PDC
            'DELETE EXISTING PDC
            myTransaction = myConn.BeginTransaction()
            Dim myCommand As New MySqlCommand
            myCommand.Connection = myConn
            myCommand.Transaction = myTransaction
            ' Every stored PDC for this loan is deleted in the same transaction as the save of the
            ' new rows, so both are kept or neither is.
            ' The confirmation above is the only guard.
            myCommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommand.ExecuteNonQuery()
            ' Only this command object is disposed. The transaction stays open for the insert and
            ' the commit.
            myCommand.Dispose()

            'INSERT NEW PDC
            Dim myTable As DataTable = myDataSetAmortization.Tables(0)
            If myTable.Rows.Count > 0 Then
                ' Clear removes the loaded rows without marking them deleted, so Update only
                ' inserts the new rows. The stored rows are removed by the DELETE above.
                myDataSetPDC.Tables(0).Clear()
                Dim bank_account As String = Trim(TextBoxBankAccount.Text)
                ' The trimmed text is converted to Integer. Each cheque takes the next number, so
                ' 1001 with 3 cheques gives 1001, 1002 and 1003.
                Dim check_number As Integer = Trim(TextBoxCheckNumberPDC.Text)
                Dim idbank_pdc As String = IDBankPDC
                Dim number_to_issue As Integer = 0
                number_to_issue = CDbl(TextBoxNumberCheckToIssue.Text)

                Dim i As Integer

                ' Row 0 is the opening balance, so the checks start at row 1, the first instalment.
                For i = 1 To number_to_issue
                    Dim pay_order As String = ""
                    Dim date_payment As String = ""
                    Dim amount As Double = 0
                    Dim my_principal As Double = 0
                    Dim my_interest As Double = 0

                    ' Each cheque copies its instalment's order, date, amount, principal and
                    ' interest from the matching amortization row.
                    pay_order = myTable.Rows(i)("pay_order")
                    date_payment = myTable.Rows(i)("date_payment")
                    amount = myTable.Rows(i)("amount")
                    my_principal = myTable.Rows(i)("principal")
                    my_interest = myTable.Rows(i)("interest")

                    With myDataSetPDC.Tables(0)
                        Dim NewRow As DataRow = .NewRow
                        NewRow("pay_no") = pay_order
                        NewRow("idbank") = idbank_pdc
                        NewRow("bank_account") = bank_account
                        NewRow("check_date") = date_payment
                        NewRow("check_number") = check_number
                        NewRow("check_amount") = CDbl(amount)
                        NewRow("principal") = CDbl(my_principal)
                        NewRow("interest") = CDbl(my_interest)
                        ' The service fee starts at zero and can be edited in the grid.
                        ' DataGridViewPDC_CellEndEdit then recomputes the cheque amount.
                        NewRow("service_fee") = "0.00"
                        NewRow("idloan") = Loan_ID
                        .Rows.Add(NewRow)
                    End With

                    check_number += 1

                Next
                Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                myTransaction.Commit()
                ' Setting the transaction to Nothing after Commit keeps the Catch from calling
                ' Rollback on a committed transaction.
                myTransaction = Nothing
                ' Reloads the saved rows from the database and refreshes the totals.
                FillData_PDC()
                RefreshTotals()

            End If
            myTable = Nothing
        Catch ex As Exception
            ' Rolling back also undoes the DELETE, so the earlier cheques remain when the insert
            ' fails.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the cheques for Loan_ID into a new "pdc" table and binds the grid to it through the
    ''' binding source.
    ''' </summary>
    Private Sub FillData_PDC()
        Try
            myDataSetPDC.Tables.Clear()
            myAdapterPDC.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterPDC.Fill(myDataSetPDC, "pdc")
            myBindingSourcePDC.DataSource = myDataSetPDC.Tables(0)
            DataGridViewPDC.DataSource = myBindingSourcePDC

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' IDBankPDC is the bank for new post-dated cheques. It is separate from IDBank,
                ' which the voucher cheque uses.
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        If CheckBoxPosted.Checked Then Exit Sub
        ' Only digits, Backspace (8) and the period (46) pass. Setting KeyChar to Chr(0) discards
        ' the key.
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        ' A second period is discarded when the text already contains one.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the current row's cheque amount as principal plus interest plus service fee. Each
    ''' part is rounded to 2 places, and DBNull counts as 0. For example, 1000.004, 250.5 and 10
    ''' give 1000 + 250.5 + 10 = 1260.5.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With DataGridViewPDC
            Dim total As Double = 0
            Dim principal As Double = 0
            Dim interest As Double = 0
            Dim _service_fee As Double = 0
            principal = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            interest = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            _service_fee = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)
            total = Math.Round(total + _service_fee, 2)
            .CurrentRow.Cells("check_amount").Value = principal + interest + _service_fee

        End With
    End Sub

    ''' <summary>
    ''' Double-clicking the bank name cell picks a new bank for that cheque. The change is saved to
    ''' the database at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked Then Exit Sub
        With DataGridViewPDC.CurrentRow
            If .Cells("bankname").Selected Then
                If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    With CType(myBindingSourcePDC.Current, DataRowView).Row
                        ' The binding source's current item gives the table row, so it matches
                        ' the clicked row even when the binding source is sorted or filtered.
                        .Item("idbank") = fSelectBankPDC.Idbank_return
                        .Item("bankname") = fSelectBankPDC.bankname_return
                    End With
                    ' Validate and EndEdit commit any pending grid edit, so Update sends it
                    ' together with the new bank.
                    Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                End If
            End If
        End With
    End Sub

    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        ' The grid reuses one editing TextBox across cells, so the decimal-only handler is removed
        ' first. It is then added back only for the service_fee and check_amount columns. Without
        ' the removal, the handler would stack up or stay on other columns.
        Dim dTextBox As TextBox
        If TypeOf e.Control Is TextBox Then
            With DataGridViewPDC
                dTextBox = CType(e.Control, TextBox)
                RemoveHandler dTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("service_fee").Selected Or _
                    .CurrentRow.Cells("check_amount").Selected Then
                    AddHandler dTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter on the bank name cell opens the same bank dialog as a double-click and saves
    ''' right away.
    ''' </summary>
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter
                With DataGridViewPDC.CurrentRow
                    If .Cells("bankname").Selected Then
                        If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Application.DoEvents()
                            With CType(myBindingSourcePDC.Current, DataRowView).Row
                                .Item("idbank") = fSelectBankPDC.Idbank_return
                                .Item("bankname") = fSelectBankPDC.bankname_return
                            End With
                            Validate()
                            myBindingSourcePDC.EndEdit()
                            myAdapterPDC.Update(myDataSetPDC.Tables(0))
                        End If
                    End If
                End With
                ' Every Enter is suppressed, so the grid does not move to the next row.
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same digit, Backspace and single-period filter as the PDC cheque number box.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked Then Exit Sub
        If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the validation keeps focus in the box while it is empty.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        If TextBoxNumberCheckToIssue.Text = "" Then
            e.Cancel = True
        End If
    End Sub

#End Region

End Class
