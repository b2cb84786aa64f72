' Links a car loan to its check voucher and to the loan's post-dated checks (PDCs). Bank and
' check-number dialogs fill the shared IDBank, IDBankGL and IDCheck fields. AddCheckItem then
' writes a check row, a credit line to the bank's GL account and the loan's idtran link, and
' Delete_CV undoes these. A separate path builds one PDC row per amortization instalment from
' IDBankPDC, Loan_ID and a starting check number, then lets the PDC grid edit amounts and banks.
' Set_Proc_Check_Tran_Exist must run before Check_Tran_Exist, and a bank must be chosen before a
' check number.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets up the shared myCommandTranExist once: the connection, the stored procedure name, and
    ''' the two named parameters that Check_Tran_Exist later finds by name. Check_Tran_Exist fails
    ''' if this has not run first.
    ''' </summary>
    Private Sub Set_Proc_Check_Tran_Exist()
        Try
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure

            ' The empty value only fills the slot. Check_Tran_Exist writes the real document
            ' number into it before each execute.
            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input

            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the procedure's output flag for the given document number. The result stays False
    ''' when the output is DBNull or when anything throws; a throw also shows a message box, so
    ''' callers cannot tell "no transaction" from "error".
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean
        Check_Tran_Exist = False
        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()
            If IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) = False Then
                Check_Tran_Exist = myCommandTranExist.Parameters("@_tran_exist").Value
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Loads the detail lines of transaction id into myDataSetTranDetCV. Every table is dropped
    ''' first so that Fill builds a new "trandet" table as Tables(0) and no rows from an earlier
    ''' transaction are kept. The binding source is then pointed at that new table object.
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
    ''' Lets the user pick the paying bank. It does nothing on a posted record or when the detail
    ''' grid is empty.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If dgvTranDet.RowCount <= 0 Then Exit Sub
            If fSelectBank.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' A check number belongs to one bank, so a different bank clears the chosen check.
                ' For example, with IDBank 3, picking bank 5 sets IDCheck to 0 and blanks the text
                ' box, while picking bank 3 again keeps the check.
                If IDBank <> fSelectBank.Idbank_return Then
                    IDCheck = 0
                    TextBoxCheckNumber.Text = ""
                End If
                IDBank = fSelectBank.Idbank_return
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

    ''' <summary>
    ''' Issues the voucher check for the net proceeds and saves three tables in turn: the check row,
    ''' a credit line to the bank's GL account, and the loan's link to IDTran. Set_CheckUsed is
    ''' reached only after all three Update calls succeed. A throw anywhere, including CDbl on
    ''' non-numeric net proceeds, goes to the message box instead.
    ''' </summary>
    Private Sub AddCheckItem()
        Try
            ' Only admins or users with the add right may issue a check. Everyone else returns
            ' silently.
            If (gbAdminStatus = True Or AddRight = True) = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            Dim dr As DataRow
            If dgvTranDet.Rows.Count <= 0 Then Exit Sub
            ' The client and payee come from the first detail row. If that row has no client,
            ' nothing is written.
            If IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) Then Exit Sub
            Dim checkamount As Double = 0
            ' Rounded to cents, so "12345.678" becomes 12345.68. Zero or a negative result is
            ' refused just below.
            checkamount = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)
            If checkamount <= 0 Then
                MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
            ' The new row refers to the chosen check through idcheck_num and leaves check_number
            ' empty. The date comes from the server, and maker is cut to its first 30 characters.
            dr = myDataSetCheck.Tables(0).NewRow
            dr.Item("idtran") = IDTran
            dr.Item("idbank_our") = IDBank
            dr.Item("check_number") = ""
            dr.Item("idcheck_num") = IDCheck
            dr.Item("check_date") = GetServerDate()
            dr.Item("check_amount") = checkamount
            dr.Item("idclient") = dgvTranDet.Rows(0).Cells("idclient").Value
            dr.Item("payee") = dgvTranDet.Rows(0).Cells("account_name").Value
            dr.Item("maker") = Microsoft.VisualBasic.Left(gsCompanyName, 30)
            dr.Item("deposited") = False
            dr.Item("cleared") = False
            dr.Item("cancelled") = False
            myDataSetCheck.Tables(0).Rows.Add(dr)
            myBindingSourceCheck.EndEdit()
            myAdapterCheck.Update(myDataSetCheck.Tables(0))

            ' One credit line for the full check amount, posted to the GL account of the selected
            ' bank (IDBankGL).
            Dim row0 As DataRow
            row0 = myDataSetTranDetCV.Tables(0).NewRow
            row0.Item("idtran") = IDTran
            row0.Item("idgl4") = IDBankGL
            row0.Item("debit") = 0
            row0.Item("credit") = checkamount
            myDataSetTranDetCV.Tables(0).Rows.Add(row0)
            myBindingSourceTranDetCV.EndEdit()
            myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

            ' Stores the transaction id on the loan's first row, which is the link Delete_CV later
            ' sets back to DBNull.
            myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
            myBindingSourceLoan.EndEdit()
            myAdapterLoan.Update(myDataSetLoan.Tables(0))

            Set_CheckUsed(IDCheck)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the check-number picker for the current bank. It requires IDBank to be non-zero, and
    ''' it passes that bank to the picker through idbank_our_pass before the dialog opens.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If dgvTranDet.RowCount <= 0 Then Exit Sub
            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            fSelectCheckNumber.idbank_our_pass = IDBank
            If fSelectCheckNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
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
    ''' Same reload pattern as FillData_TranDetCV, applied to the check rows of transaction id.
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

    ''' <summary>
    ''' The viewer opens only when a voucher document number is held. RefreshLoan runs once the
    ''' modal viewer has closed and been disposed.
    ''' </summary>
    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click
        If CV_iddoc_num <> "" Then
            Dim frmTranCD As New frmTranCashDisbursementCheck_View
            frmTranCD.iddoc_num_pass = CV_iddoc_num
            frmTranCD.ShowDialog()
            frmTranCD.Dispose()
            RefreshLoan()
        Else
            MsgBox("CV not yet created", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        End If
    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click
        Delete_CV()
    End Sub
    ''' <summary>
    ''' The order matters. The tran row and its document number are released, and the loan is
    ''' unlinked. The voucher's check number is read before the DELETE and freed after it, and the
    ''' DELETE reads IDTran before it is zeroed. Clearing the in-memory IDs last lets a new check
    ''' and voucher start from nothing.
    ''' </summary>
    Private Sub Delete_CV()
        ' A posted voucher cannot be deleted, and this returns without any message.
        If CheckBoxPosted.Checked = True Then Exit Sub

        Dim mycmd As New MySqlCommand
        Try
            If CV_iddoc_num <> "" Then


                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Dim check_num_used As String = Get_IDCheck_Num(IDTran)
                    mycmd.Connection = myConn
                    mycmd.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    mycmd.Parameters.AddWithValue("@idtran", IDTran)
                    mycmd.ExecuteNonQuery()

                    DocumentUnUsed(CV_iddoc_num)

                    ' DBNull removes the loan's link to the deleted transaction rather than
                    ' pointing it at id 0.
                    myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))


                    ReSet_CheckUsed(check_num_used)
                    IDTran = 0
                    IDBank = 0
                    IDBankGL = 0
                    IDCheck = 0
                    CV_iddoc_num = ""
                    TextBoxBank.Text = ""
                    TextBoxCheckNumber.Text = ""
                    TextBoxCVDocNum.Text = ""

                    MsgBox("Delete successful.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Delete")
                End If
            Else
                MsgBox("No voucher to delete.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command is disposed on every path, including a "No" answer and an exception.
            mycmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the full PDC set for the loan from the amortization schedule. The guards run in
    ''' order: rights, existing loan, not posted, schedule present, bank and start number filled,
    ''' check count within the instalments, and a non-zero count.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click
        If (gbAdminStatus = True Or AddRight = True) = False Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CheckBoxPosted.Checked = True Then Exit Sub
        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' There cannot be more checks than instalments. The first amortization row (pay_order 0)
        ' is the opening balance, not an instalment.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < Val(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' Val("") is 0, so an empty box gets past the count check above and is caught here. For
        ' example, 13 amortization rows allow from 1 to 12 checks.
        If TextBoxNumberCheckToIssue.Text = "" OrElse Val(TextBoxNumberCheckToIssue.Text) = 0 Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try
            Dim myresult As MsgBoxResult
            myresult = MsgBox("Create PDC. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Me.Text)
            If myresult = MsgBoxResult.No Then
                ' Answering No leaves before any transaction begins, so the database is untouched.
                Exit Try
            End If

            ' Every existing PDC row for this loan is deleted first, so running this again
            ' replaces the whole set instead of adding to it. The delete is in one transaction
            ' with the later Update, so if the Update fails the old checks are kept.
            Dim mycmd As New MySqlCommand
            mycmd.Connection = myConn
            myTransaction = myConn.BeginTransaction()
            mycmd.Transaction = myTransaction
            mycmd.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            mycmd.Parameters.AddWithValue("@idloan", Loan_ID)
            mycmd.ExecuteNonQuery()
            mycmd.Dispose()

            With myDataSetAmortization.Tables(0)
                If .Rows.Count > 0 Then
                    Dim pdc_new_row As DataRow
                    ' The in-memory table is emptied, so Update sends only the new rows as
                    ' inserts. The old rows were already removed by the DELETE above.
                    myDataSetPDC.Tables(0).Clear()

                    Dim check_number As Integer
                    Dim bank_account As String
                    Dim bank_id As String
                    Dim count_check As Integer
                    Dim count_ctr As Integer

                    bank_account = Trim(TextBoxBankAccount.Text)
                    ' Each generated check takes the next number. A start of 1001 with 3 checks
                    ' gives 1001, 1002 and 1003.
                    check_number = Trim(TextBoxCheckNumberPDC.Text)
                    ' Every generated row uses the bank last picked through
                    ' ButtonSelectBank_Click.
                    bank_id = IDBankPDC
                    count_check = 0
                    ' CInt rounds the parsed value, so "3.6" asks for 4 checks.
                    count_check = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

                    ' Row 0 is the opening balance, so the checks start at row 1, the first instalment.
                    For count_ctr = 1 To count_check

                        Dim pay_no As String
                        pay_no = ""
                        Dim date_payment As String
                        date_payment = ""
                        Dim principal As Double
                        principal = 0
                        Dim interest As Double
                        interest = 0
                        Dim check_amount As Double
                        check_amount = 0

                        pay_no = .Rows(count_ctr)("pay_order")
                        date_payment = .Rows(count_ctr)("date_payment")
                        check_amount = .Rows(count_ctr)("amount")
                        principal = .Rows(count_ctr)("principal")
                        interest = .Rows(count_ctr)("interest")
                        With myDataSetPDC.Tables(0)
                            pdc_new_row = .NewRow
                            pdc_new_row("pay_no") = pay_no
                            pdc_new_row("idbank") = bank_id
                            pdc_new_row("bank_account") = bank_account
                            pdc_new_row("check_date") = date_payment
                            pdc_new_row("check_number") = check_number
                            pdc_new_row("check_amount") = check_amount
                            pdc_new_row("principal") = principal
                            pdc_new_row("interest") = interest
                            ' The fee starts at zero. When the user edits a row,
                            ' DataGridViewPDC_CellEndEdit adds the fee into check_amount.
                            pdc_new_row("service_fee") = "0.00"
                            pdc_new_row("idloan") = Loan_ID

                            .Rows.Add(pdc_new_row)
                        End With
                        check_number = check_number + 1
                    Next

                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    myTransaction.Commit()
                    ' Cleared after Commit so the Catch block never calls Rollback on a committed
                    ' transaction.
                    myTransaction = Nothing

                    FillData_PDC()
                    RefreshTotals()
                End If
            End With

        Catch ex As Exception
            ' Rolls back only a transaction that was begun and not committed, which brings back
            ' the PDC rows that the DELETE removed.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the PDCs for Loan_ID into a new table and binds both the binding source and the grid
    ''' to it.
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

    ''' <summary>
    ''' Sets the bank used for newly generated PDCs. Existing rows change only through the grid's
    ''' bank cell.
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
    ''' Any key other than a digit or codes 8 and 46 is swallowed by turning KeyChar into ChrW(0).
    ''' Code 46 is also swallowed once the text already holds a ".", so at most one "." can be
    ''' typed.
    ''' </summary>
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        If CheckBoxPosted.Checked = True Then Exit Sub
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ChrW(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ChrW(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After any cell edit, check_amount is set to principal plus interest plus service_fee, each
    ''' rounded to cents, with null counted as 0. For example, 1000.004, 250.5 and null give 1250.5.
    ''' A value typed straight into check_amount is overwritten, and nothing is saved to the
    ''' database here.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With DataGridViewPDC
            Dim firstvalue As Double = 0
            Dim secondvalue As Double = 0
            Dim thirdvalue As Double = 0
            Dim fourth_value As Double = 0

            secondvalue = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            thirdvalue = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            fourth_value = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)

            firstvalue = Math.Round(firstvalue + fourth_value, 2)

            .CurrentRow.Cells("check_amount").Value = secondvalue + thirdvalue + fourth_value
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking the bank cell opens the bank picker. The chosen id and name are written into
    ''' the current row and saved at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked = True Then Exit Sub
        With DataGridViewPDC.CurrentRow
            If .Cells("bankname").Selected = True Then
                If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    With myDataSetPDC.Tables(0)
                        CType(myBindingSourcePDC.Current, DataRowView).Row("idbank") = fSelectBankPDC.Idbank_return
                        CType(myBindingSourcePDC.Current, DataRowView).Row("bankname") = fSelectBankPDC.bankname_return
                    End With
                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox for all cells, so the decimal-only handler is removed
    ''' first and added back only for service_fee or check_amount. Otherwise handlers would pile up
    ''' or carry over to other columns.
    ''' </summary>
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With DataGridViewPDC
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("service_fee").Selected Or .CurrentRow.Cells("check_amount").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Enter on the bank cell does the same as a double-click. SuppressKeyPress stops Enter from
    ''' moving to the next row in any cell while the record is not posted.
    ''' </summary>
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked = True Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter
                With DataGridViewPDC.CurrentRow
                    If .Cells("bankname").Selected = True Then
                        If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Application.DoEvents()
                            With myDataSetPDC.Tables(0)
                                CType(myBindingSourcePDC.Current, DataRowView).Row("idbank") = fSelectBankPDC.Idbank_return
                                CType(myBindingSourcePDC.Current, DataRowView).Row("bankname") = fSelectBankPDC.bankname_return
                            End With
                            Me.Validate()
                            myBindingSourcePDC.EndEdit()
                            myAdapterPDC.Update(myDataSetPDC.Tables(0))
                        End If
                    End If
                End With
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same key filter as TextBoxCheckNumberPDC_KeyPress: digits, codes 8 and 46, and only
    ''' one ".".
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked = True Then Exit Sub
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ChrW(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ChrW(0)
            End If
        End If
    End Sub



    ''' <summary>
    ''' An empty box cancels validation, which keeps focus in it until something is typed. This
    ''' happens whether or not the record is posted.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        If TextBoxNumberCheckToIssue.Text = "" Then
            e.Cancel = True
        End If
    End Sub

End Class
