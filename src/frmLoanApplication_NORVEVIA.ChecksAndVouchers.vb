' Runs the check voucher and the post-dated checks (PDC) for a loan on this form. The bank and
' check-number pickers fill the shared IDBank, IDBankGL and IDCheck fields. AddCheckItem then uses
' them to save one check row, one credit line on the bank's account and the loan's link to the
' transaction, and Delete_CV undoes that link and clears the fields. PDC rows are rebuilt from the
' amortization schedule inside a database transaction and reloaded into the grid, where edits
' recompute each check amount and a changed bank is saved at once. Set_Proc_Check_Tran_Exist must
' run before Check_Tran_Exist, and the edits that test the posted check box do nothing once it is
' checked.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data
Imports PririBex.ModuleCalendarCell
Partial Public Class frmLoanApplication_NORVEVIA
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

#Region "Proc func"
    ''' <summary>
    ''' Prepares the shared command once by creating its parameters, and Check_Tran_Exist only sets
    ''' their values afterwards. Calling this again adds the same parameters a second time.
    ''' </summary>
    Private Sub Set_Proc_Check_Tran_Exist()
        Try
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure

            ' This first value is replaced on every Check_Tran_Exist call.
            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input

            ' This output bit is read back by Check_Tran_Exist after the procedure runs.
            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the document number, runs the procedure and returns its output flag. A NULL output or
    ''' any exception gives False, so False alone does not tell "no transaction" apart from a failed
    ''' call.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean
        Dim _Exit As Boolean = False
        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()

            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                _Exit = CBool(myCommandTranExist.Parameters("@_tran_exist").Value)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try

        Return _Exit

    End Function
#End Region

#Region "TRANSACTIN"

    ''' <summary>
    ''' Reloads the voucher's detail lines for one transaction id. Clearing Tables first makes Fill
    ''' build a fresh "trandet" table as Tables(0), and the binding source is pointed at that new
    ''' table.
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

#Region "BANK"
    ''' <summary>
    ''' Lets the user choose the paying bank for the voucher, but only while the voucher is unposted
    ''' and has detail rows.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            If dgvTranDet.RowCount <= 0 Then Exit Sub

            If fSelectBank.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Lets pending window messages run after the dialog closes, before the fields are
                ' updated.
                Application.DoEvents()
                ' A check picked for another bank does not belong to this one.
                If IDBank <> fSelectBank.Idbank_return Then
                    IDCheck = Nothing
                    TextBoxCheckNumber.Text = ""
                End If
                IDBank = fSelectBank.Idbank_return
                ' IDBankGL is the account that AddCheckItem credits with the check amount.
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
    ''' Saves the voucher's check in a fixed order: the check row, then the credit line, then the
    ''' loan's link to IDTran, then the check-number flag. Each step is a separate adapter update.
    ''' Any exception, such as non-numeric net proceeds text in CDbl, shows a message and skips the
    ''' remaining steps.
    ''' </summary>
    Private Sub AddCheckItem()
        Try
            'add bank checking

            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If dgvTranDet.Rows.Count <= 0 Then Exit Sub
            ' Client and payee are both taken from the first detail row, so that row must carry a
            ' client.
            If IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) Then Exit Sub

            Dim check As Double = 0.0
            ' The amount is rounded to cents, so net proceeds of 1234.567 give a check of 1234.57.
            check = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)
            If check <= 0 Then
                MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            Dim newRowItem As DataRow = myDataSetCheck.Tables(0).NewRow
            newRowItem("idtran") = IDTran
            newRowItem("idbank_our") = IDBank
            ' The check number text is left blank, and the chosen check is referenced through
            ' idcheck_num instead.
            newRowItem("check_number") = ""
            newRowItem("idcheck_num") = IDCheck
            newRowItem("check_date") = GetServerDate()
            newRowItem("check_amount") = check
            newRowItem("idclient") = dgvTranDet.Rows(0).Cells("idclient").Value
            newRowItem("payee") = dgvTranDet.Rows(0).Cells("account_name").Value

            ' Left keeps at most the first 30 characters of the company name.
            newRowItem("maker") = Microsoft.VisualBasic.Left(gsCompanyName, 30)
            newRowItem("deposited") = False
            newRowItem("cleared") = False
            myDataSetCheck.Tables(0).Rows.Add(newRowItem)

            myBindingSourceCheck.EndEdit()
            myAdapterCheck.Update(myDataSetCheck.Tables(0))

            'add item to transaction detail 
            Dim newRow As DataRow = myDataSetTranDetCV.Tables(0).NewRow
            newRow("idtran") = IDTran
            newRow("idgl4") = IDBankGL
            newRow("debit") = 0
            ' Credit to the bank account for the full check amount, with a zero debit.
            newRow("credit") = check

            myDataSetTranDetCV.Tables(0).Rows.Add(newRow)
            myBindingSourceTranDetCV.EndEdit()
            myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

            ' Links loan row 0 to this transaction. Delete_CV sets the same field back to DBNull.
            myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
            myBindingSourceLoan.EndEdit()
            myAdapterLoan.Update(myDataSetLoan.Tables(0))
            ' Delete_CV later reads the voucher's check number and passes it to ReSet_CheckUsed.
            Set_CheckUsed(IDCheck)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "CHECK NUMBER"
    ''' <summary>
    ''' The bank id is passed to the check picker, so a bank must be chosen first. After Delete_CV
    ''' resets IDBank to 0, this method asks for a bank again.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Try
            If (CheckBoxPosted.Checked) Then Exit Sub
            If (dgvTranDet.RowCount <= 0) Then Exit Sub

            If (IDBank = 0) Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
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
    ''' Same reload pattern as FillData_TranDetCV. AddCheckItem adds its check row to the Tables(0)
    ''' built here.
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

#End Region

#Region "VOUCHER"
    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        ' An empty document number means no voucher exists yet. RefreshLoan runs only after the
        ' viewer dialog has closed.
        If CV_iddoc_num <> "" Then
            Dim Frm As New frmTranCashDisbursementCheck_View
            Frm.iddoc_num_pass = CV_iddoc_num
            Frm.ShowDialog()
            Frm.Dispose()

            RefreshLoan()
        Else
            MsgBox("CV not yet created", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If


    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click
        Delete_CV()
    End Sub

    ''' <summary>
    ''' Order matters: the transaction is deleted, its document number is released, the loan is
    ''' unlinked, and then the check number that the voucher issued, read before the DELETE, is
    ''' released.
    ''' </summary>
    Private Sub Delete_CV()
        If CheckBoxPosted.Checked Then Exit Sub

        Dim myCommand As New MySqlCommand

        Try
            If CV_iddoc_num <> "" Then
                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Dim check_num_used As String = Get_IDCheck_Num(IDTran)
                    myCommand.Connection = myConn
                    ' Only the tran row is deleted by this statement. The document number, loan
                    ' link and check number are released by the calls that follow.
                    myCommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    myCommand.Parameters.AddWithValue("@idtran", IDTran)
                    myCommand.ExecuteNonQuery()
                    DocumentUnUsed(CV_iddoc_num)
                    myDataSetLoan.Tables(0).Rows(0)("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))


                    ReSet_CheckUsed(check_num_used)
                    ' Assigning Nothing to these fields makes them 0 or empty, so the form no
                    ' longer points at the deleted voucher.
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
            ' The command is disposed on every path, including after an error or a No answer.
            myCommand.Dispose()
        End Try

    End Sub

#End Region

#Region "PDC"
    ''' <summary>
    ''' Replaces all PDCs of the loan with one check per payment, from payment 1 up to the requested
    ''' count. Before anything is written, it checks rights, the loan id, posting, the schedule, the
    ''' required text boxes and the count. For example, a schedule of 13 rows (the opening row plus
    ''' 12 payments) accepts up to 12 checks and rejects 13.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click
        '20080515
        'Delete then insert new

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

        If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The number of checks may not exceed the number of payments: row 0 of the schedule is
        ' the opening balance.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < CDbl(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        ElseIf CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try

            ' Answering No exits before any transaction is started.
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub

            'DELETE EXISTING PDC
            Dim myCommand As New MySqlCommand
            myCommand.Connection = myConn
            ' The DELETE runs inside myTransaction. The transaction is committed only after the
            ' adapter update succeeds, and the catch block rolls it back on any exception.
            myTransaction = myConn.BeginTransaction()
            myCommand.Transaction = myTransaction
            myCommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()


            With myDataSetAmortization.Tables(0)
                If .Rows.Count > 0 Then
                    ' Clear drops the in-memory rows without marking them deleted, so the adapter
                    ' update only inserts the new rows. The old database rows were already removed
                    ' by the DELETE.
                    myDataSetPDC.Tables(0).Clear()

                    'insert pdc
                    Dim bank_account As String = Trim(TextBoxBankAccount.Text)
                    ' The first check number is converted from the text box and goes up by one for
                    ' each row. A start of 1001 with 3 checks gives 1001, 1002 and 1003.
                    Dim check_number As Integer = Trim(TextBoxCheckNumberPDC.Text)
                    ' IDBankPDC is set by ButtonSelectBank_Click, and every new check uses that
                    ' bank.
                    Dim bank As String = IDBankPDC


                    Dim limit As Integer = 0
                    ' Assigning the Double to an Integer rounds half to even, so 2.5 becomes 2 and
                    ' 3.5 becomes 4.
                    limit = CDbl(TextBoxNumberCheckToIssue.Text)

                    Dim pay_no As String = ""
                    Dim CheckDate As String = ""
                    Dim z As Integer
                    Dim CheckAmount As Double = 0.0
                    Dim Principal As Double = 0.0
                    Dim Interest As Double = 0.0

                    ' Starting at 1 skips the schedule's opening row, so check z takes its date
                    ' and amounts from payment z.
                    For z = 1 To limit
                        pay_no = ""
                        CheckDate = ""
                        CheckAmount = 0.0
                        Principal = 0.0
                        Interest = 0.0

                        pay_no = .Rows(z)("pay_order")
                        CheckDate = .Rows(z)("date_payment")
                        CheckAmount = .Rows(z)("amount")
                        Principal = .Rows(z)("principal")
                        Interest = .Rows(z)("interest")

                        With myDataSetPDC.Tables(0)
                            Dim row As DataRow
                            row = .NewRow
                            row("pay_no") = pay_no
                            row("idbank") = bank
                            row("bank_account") = bank_account
                            row("check_date") = CheckDate
                            row("check_number") = check_number
                            row("check_amount") = CheckAmount
                            row("principal") = Principal
                            row("interest") = Interest
                            ' The service fee starts at zero. A later grid edit adds it into the
                            ' check amount.
                            row("service_fee") = "0.00"

                            row("idloan") = Loan_ID
                            .Rows.Add(row)
                        End With
                        check_number += 1
                    Next

                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    myTransaction.Commit()
                    ' Setting the transaction to Nothing means the catch block never calls
                    ' Rollback on a transaction that is already committed.
                    myTransaction = Nothing

                    ' Reloads the saved PDCs from the database and rebinds the grid before the
                    ' totals are refreshed.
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
    ''' Loads the PDCs for Loan_ID into a freshly built "pdc" table and binds both the binding
    ''' source and the grid to it.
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

    Private Sub ButtonSelectBank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try

            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' Sets the bank that ButtonCreatePDC assigns to every new check.
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        If CheckBoxPosted.Checked Then Exit Sub
        ' Keeps digits, backspace (8) and the decimal point (46). Setting KeyChar to Chr(0)
        ' discards any other keystroke.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then 'Only one decimal point
            ' A second decimal point is dropped, so typing "." into "12.5" has no effect.
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the edited row's check amount as principal plus interest plus service fee. Each
    ''' part treats a null as 0 and is rounded to cents, but the sum is not rounded again. For
    ''' example, 1000 + 83.333 + 50 gives 1000 + 83.33 + 50 = 1133.33.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With DataGridViewPDC

            Dim TotalCheck As Double = 0.0
            Dim NewPrincipal As Double = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0.0, CDbl(.CurrentRow.Cells("principal").Value)), 2)
            Dim NewInterest As Double = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0.0, CDbl(.CurrentRow.Cells("interest").Value)), 2)
            Dim NewServiceFee As Double = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0.0, CDbl(.CurrentRow.Cells("service_fee").Value)), 2)


            TotalCheck = Math.Round((TotalCheck + NewServiceFee), 2)

            .CurrentRow.Cells("check_amount").Value = (NewPrincipal + NewInterest + NewServiceFee)

        End With
    End Sub

    ''' <summary>
    ''' Double-clicking the bank-name cell opens the bank picker. The choice is written to the row
    ''' behind the binding source's current item (the selected row, sorted or not) and saved at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked Then Exit Sub

        Dim dgvRow As DataGridViewRow
        dgvRow = DataGridViewPDC.CurrentRow
        ' The bank picker opens only when the selected cell is the bank-name cell.
        If dgvRow.Cells("bankname").Selected Then
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                With myDataSetPDC.Tables(0)
                    CType(myBindingSourcePDC.Current, DataRowView).Row("idbank") = fSelectBankPDC.Idbank_return
                    CType(myBindingSourcePDC.Current, DataRowView).Row("bankname") = fSelectBankPDC.bankname_return
                End With
                ' Validate and EndEdit commit the pending edit so that the adapter update saves
                ' the new bank at once.
                Me.Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
            End If
        End If
        dgvRow = Nothing
    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox across cells. Removing the handler first keeps at most
    ''' one copy attached, and it is then added back only for the service_fee and check_amount
    ''' cells. RemoveHandler does nothing if the handler was not attached.
    ''' </summary>
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        Dim txt As TextBox
        If TypeOf e.Control Is TextBox Then
            With DataGridViewPDC

                txt = CType(e.Control, TextBox)
                RemoveHandler txt.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress

                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler txt.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter on the bank-name cell does the same as double-clicking it: it picks a bank
    ''' for the current PDC row and saves at once.
    ''' </summary>
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                Dim dgvRow As DataGridViewRow
                dgvRow = DataGridViewPDC.CurrentRow
                If dgvRow.Cells("bankname").Selected Then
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
                dgvRow = Nothing

                ' Every Enter press is suppressed, not only those on the bank-name cell, so Enter
                ' never moves the grid to the next row.
                e.SuppressKeyPress = True

        End Select
    End Sub

    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked Then Exit Sub
        ' Uses the same key filter as the PDC check-number box: digits, backspace and at most one
        ' decimal point.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then 'Only one decimal point
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        ' Cancelling keeps the focus in the box until a value is entered.
        If TextBoxNumberCheckToIssue.Text = "" Then
            e.Cancel = True
        End If
    End Sub
#End Region

End Class
