' Manages the cash voucher, its check and the post-dated checks for a loan being restructured. The
' shared fields IDTran, IDBank, IDBankGL, IDCheck and CV_iddoc_num carry the voucher state between
' handlers, and myConn carries the database work. AddCheckItem writes a credit line to the voucher
' and links it to the loan, and Delete_CV undoes that link and clears the fields. ButtonCreatePDC
' replaces every pdc row of the loan with one check per amortization payment, inside a
' transaction. Checking CheckBoxPosted blocks most of these edits.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

#Region "MyList"

    ''' <summary>
    ''' Reloads the "tran" rows for the current project and document type and rebinds them, always
    ''' resetting the cursor afterwards, even when the fill fails.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            ' Clearing first lets Fill build a new "tran" table, so Tables(0) holds only this
            ' query's rows and not rows merged into an old table.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            ' The document number parameter is always sent as Nothing here.
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the shared stored-procedure command with one input and one output parameter. It has
    ''' to run before Check_Tran_Exist, which only sets the value of parameters that already exist.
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
    ''' Runs the prepared procedure for one document number and returns its output bit. A DBNull
    ''' output or any exception both give False, so a failure differs from "not found" only by the
    ''' message box.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean
        Dim tranExist As Boolean = False
        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()

            If (Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value)) Then
                ' The output value is converted to Boolean implicitly.
                tranExist = myCommandTranExist.Parameters("@_tran_exist").Value
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
        Return tranExist
    End Function

    ''' <summary>
    ''' Reloads the voucher detail lines of transaction id, using the same clear-then-fill pattern
    ''' so the binding always points at a fresh table.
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
    ''' Does nothing when posted or when the detail grid is empty. On OK it takes the GL account
    ''' from the dialog and resets IDBank to 0.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub

            If dgvTranDet.RowCount <= 0 Then Exit Sub
            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the dialog closes, before the fields are
                ' updated.
                Application.DoEvents()
                IDBank = 0
                IDBankGL = fSelectGL.Idgl4_return
                TextBoxBank.Text = fSelectGL.gl4_name_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonBank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBank.Click
        SelectBank_Our()
    End Sub

    ''' <summary>
    ''' Adds one credit line for the net proceeds to the voucher and links the voucher to the loan.
    ''' It needs admin or add rights, a transaction, an unposted record, detail rows, and a client
    ''' on the first grid row.
    ''' </summary>
    Private Sub AddCheckItem()
        Try
            If (Not (gbAdminStatus Or AddRight)) Then Exit Sub

            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If (dgvTranDet.Rows.Count > 0) Then
                If (Not IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value)) Then

                    Dim nap As Double = 0.0
                    ' CDbl throws on non-numeric text, and the outer Catch shows it; "1234.567" is
                    ' stored as 1234.57.
                    nap = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)
                    ' A zero or negative amount only shows a message, and nothing is saved.
                    If (nap > 0.0) Then


                        Dim myDataRowTranDetCV As DataRow
                        myDataRowTranDetCV = myDataSetTranDetCV.Tables(0).NewRow
                        myDataRowTranDetCV("idtran") = IDTran
                        myDataRowTranDetCV("idgl4") = IDBankGL
                        myDataRowTranDetCV("debit") = 0
                        myDataRowTranDetCV("credit") = nap

                        myDataSetTranDetCV.Tables(0).Rows.Add(myDataRowTranDetCV)
                        myBindingSourceTranDetCV.EndEdit()

                        ' The detail save and the loan save below are separate updates with no
                        ' transaction, so an exception in the loan update leaves the detail line
                        ' already saved.
                        myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                        ' Row 0 of the loan table is taken as the loan being edited; its idtran
                        ' ties the voucher to it.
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
    ''' Needs a non-zero IDBank, which it passes to the check-number dialog; on OK it stores the
    ''' returned check id and number.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub

            If dgvTranDet.RowCount <= 0 Then Exit Sub

            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
                Exit Sub
            End If
            fSelectCheckNumber.idbank_our_pass = IDBank
            If fSelectCheckNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                IDCheck = fSelectCheckNumber.idcheck_num_return
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonCheckNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click
        ' When "no check" is ticked, no check number can be chosen.
        If CheckBoxNocheck.Checked Then Exit Sub
        SelectCheckNumber()
    End Sub

    ''' <summary>
    ''' Reloads the check rows of transaction id into their own data set and binding.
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

#Region "MyEvents"


#End Region

#Region "MyProcedures"

    Private Sub ButtonViewVoucher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click
        ' An empty document number means no voucher exists yet.
        If CV_iddoc_num <> "" Then
            Dim fTran As New frmTranZALVATIA_View
            fTran.iddoc_num_pass = CV_iddoc_num
            fTran.ShowDialog()
            fTran.Dispose()
            ' The view form runs modally and is disposed before RefreshLoan, so changes made while
            ' viewing show on this form.
            RefreshLoan()
        Else
            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Text)
        End If
    End Sub


    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click
        Delete_CV()
    End Sub

    ''' <summary>
    ''' Deletes the voucher in a fixed order: the tran row, then the document number, then the loan
    ''' link, then the check. Each step is saved on its own, so an exception stops the sequence with
    ''' the earlier steps already applied.
    ''' </summary>
    Private Sub Delete_CV()
        If CheckBoxPosted.Checked = True Then Exit Sub

        Dim myCommand As New MySqlCommand

        Try
            If (CV_iddoc_num <> "") Then
                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    myCommand.Connection = myConn
                    myCommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    ' The row is found by IDTran, not by the document number.
                    myCommand.Parameters.AddWithValue("@idtran", IDTran)
                    myCommand.ExecuteNonQuery()

                    DocumentUnUsed(CV_iddoc_num)

                    myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ' ReSet_CheckUsed must get IDCheck before it is zeroed below.
                    ReSet_CheckUsed(IDCheck)


                    ' Clearing the state makes a later view or delete report that no voucher
                    ' exists.
                    IDTran = 0
                    IDBank = 0
                    IDBankGL = 0
                    IDCheck = 0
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
            myCommand.Dispose()
        End Try
    End Sub


#End Region

#Region "PDC"
    ''' <summary>
    ''' Checks run in this order: rights, an existing loan, not posted, an amortization present, the
    ''' bank fields filled, and a valid count. Then the old PDC rows are replaced. For example, 3
    ''' checks starting at 1001 give rows for payments 1 to 3 numbered 1001, 1002 and 1003.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click
        If (Not (gbAdminStatus Or AddRight)) Then Exit Sub

        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then Exit Sub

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

        ' The number of checks may not exceed the number of payments (row 0 of the
        ' amortization is the opening balance).
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < TextBoxNumberCheckToIssue.Text Then
            ' For example, 12 payments plus the opening row give 13 rows, so at most 12 checks
            ' pass.
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' "0" passes IsNumeric and the row-count check, so this test is what rejects zero checks.
        If TextBoxNumberCheckToIssue.Text = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try
            ' Answering No exits before any transaction starts.
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
                Exit Sub
            End If


            'DELETE PREVIOUS PDC
            Dim myCommandPrevDelete As New MySqlCommand
            myCommandPrevDelete.Connection = myConn
            ' The delete runs inside the transaction, which is committed only after the adapter
            ' update succeeds; any exception rolls it back in the Catch.
            myTransaction = myConn.BeginTransaction()
            myCommandPrevDelete.Transaction = myTransaction
            myCommandPrevDelete.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommandPrevDelete.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommandPrevDelete.ExecuteNonQuery()
            myCommandPrevDelete.Dispose()


            Dim myDataTable As DataTable = myDataSetAmortization.Tables(0)
            If myDataTable.Rows.Count > 0 Then

                ' Clearing the local table leaves only the new rows, all in Added state, for the
                ' adapter to insert.
                myDataSetPDC.Tables(0).Clear()

                Dim bank_account As String = Trim(TextBoxBankAccount.Text)
                ' The trimmed text is converted to Integer implicitly; text that cannot convert
                ' throws, and the transaction is rolled back.
                Dim check_number As Integer = Trim(TextBoxCheckNumberPDC.Text)
                Dim idbank_pdc As String = IDBankPDC

                Dim number_check_to_issue As Integer = 0
                number_check_to_issue = TextBoxNumberCheckToIssue.Text

                ' Row i of the amortization becomes check i. The earlier count check keeps Rows(i)
                ' within the table.
                For i = 1 To number_check_to_issue

                    Dim pay_no As String = ""
                    Dim check_date As String = ""
                    Dim amount As Double = 0
                    Dim principal As Double = 0
                    Dim interest As Double = 0

                    pay_no = myDataTable.Rows(i)("pay_order")
                    check_date = myDataTable.Rows(i)("date_payment")
                    amount = myDataTable.Rows(i)("amount")
                    principal = myDataTable.Rows(i)("principal")
                    interest = myDataTable.Rows(i)("interest")

                    With myDataSetPDC.Tables(0)
                        Dim myDataRow As DataRow
                        myDataRow = .NewRow
                        myDataRow("pay_no") = pay_no
                        myDataRow("idbank") = idbank_pdc
                        myDataRow("bank_account") = bank_account
                        myDataRow("check_date") = check_date
                        myDataRow("check_number") = check_number
                        myDataRow("check_amount") = amount
                        myDataRow("principal") = principal
                        myDataRow("interest") = interest
                        ' The service fee starts at zero. Editing it in the grid makes CellEndEdit
                        ' recompute the check amount.
                        myDataRow("service_fee") = "0.00"
                        myDataRow("idloan") = Loan_ID
                        .Rows.Add(myDataRow)
                    End With

                    ' Checks are numbered consecutively from the starting number typed in.
                    check_number = check_number + 1

                Next i

                ' Validate pushes any pending control edit into the data before the save.
                Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                myTransaction.Commit()
                ' Clearing the reference stops the Catch from trying to roll back an already
                ' committed transaction if a later step throws.
                myTransaction = Nothing

                FillData_PDC()
                RefreshTotals()

            End If

            myDataTable = Nothing

        Catch ex As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the saved PDC rows of Loan_ID and rebinds the grid, replacing the locally generated
    ''' rows with the stored ones.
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
            ' The chosen bank id and name are kept for the next PDC creation.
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
    ''' Lets through only digits, backspace (8) and a single period (46); any other key becomes
    ''' Chr(0), which the box ignores. Typing "1.2." drops the second period. There is no filtering
    ''' when the record is posted.
    ''' </summary>
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        If CheckBoxPosted.Checked = True Then Exit Sub

        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the check amount as principal plus interest plus service fee, each rounded to two
    ''' decimals, with DBNull read as 0. For example, 1000, 150.456 and 25 give 1175.46.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With DataGridViewPDC
            Dim total As Double = 0.0
            Dim principal As Double = Math.Round(CDbl(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value)), 2)
            Dim interest As Double = Math.Round(CDbl(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value)), 2)
            Dim service_fee As Double = Math.Round(CDbl(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value)), 2)
            total = Math.Round(total + service_fee, 2)

            .CurrentRow.Cells("check_amount").Value = principal + interest + service_fee
        End With
    End Sub


    ''' <summary>
    ''' Double-clicking the bank name cell opens the bank dialog, writes the choice to the current
    ''' row and saves it at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked = True Then Exit Sub

        Dim myDataGridViewRow As DataGridViewRow = DataGridViewPDC.CurrentRow
        If myDataGridViewRow.Cells("bankname").Selected = True Then
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                With myDataSetPDC.Tables(0)
                    ' The current binding item addresses the selected row whatever the sort
                    ' order of the grid.
                    CType(myBindingSourcePDC.Current, DataRowView)("idbank") = fSelectBankPDC.Idbank_return
                    CType(myBindingSourcePDC.Current, DataRowView)("bankname") = fSelectBankPDC.bankname_return
                End With
                Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells. The handler is removed first so it never
    ''' stacks, then added back only for the service fee and check amount cells.
    ''' </summary>
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With DataGridViewPDC
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then

                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress

                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter on the bank name cell opens the same bank dialog as a double-click and saves the
    ''' choice at once.
    ''' </summary>
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked = True Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                Dim myDataGridViewRow As DataGridViewRow = DataGridViewPDC.CurrentRow
                If myDataGridViewRow.Cells("bankname").Selected = True Then
                    If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Application.DoEvents()
                        With myDataSetPDC.Tables(0)
                            ' The current binding item is used, as in the double-click
                            ' handler, so the sort order does not matter.
                            CType(myBindingSourcePDC.Current, DataRowView)("idbank") = fSelectBankPDC.Idbank_return
                            CType(myBindingSourcePDC.Current, DataRowView)("bankname") = fSelectBankPDC.bankname_return
                        End With

                        Validate()
                        myBindingSourcePDC.EndEdit()
                        myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    End If
                End If
                ' Every Enter is suppressed, whichever cell is selected, so the grid does not move
                ' to the next row.
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked = True Then Exit Sub

        ' This uses the same filter as the PDC check number box: digits, backspace and one period
        ' only.
        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        ' Cancelling on empty text keeps focus in the box until a value is entered.
        If TextBoxNumberCheckToIssue.Text = "" Then e.Cancel = True
    End Sub

#End Region

End Class
