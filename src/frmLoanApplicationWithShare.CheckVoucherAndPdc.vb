' Manages a loan's cash disbursement voucher, the check paid out on it, and the loan's post-dated
' checks, all through the shared MySQL connection myConn. The bank and check-number dialogs set
' the form fields IDBank, IDBankGL and IDCheck. AddCheckItem then writes them into a check row, a
' credit line on the bank's GL account and the loan's idtran link, and Delete_CV reverses those
' writes and clears the same fields. Post-dated check rows are built from the amortization table
' and saved inside a transaction. Set_Proc_Check_Tran_Exist must run before Check_Tran_Exist,
' because it creates the parameters that Check_Tran_Exist fills.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Reserves the next free document number of the given type: the lowest iddoc_num whose
        ''' used flag is '0'. Returns an empty structure when no free number exists, when the number
        ''' is already attached to a transaction, or when the query fails.
        ''' </summary>
        Private Function GetAvailableDocNum(ByVal iddoc_type As String) As ModuleStructures.DOCUMENT_NUMBER_ITEMS
            Dim dttable As New DataTable
            Dim dtadapter As New MySqlDataAdapter
            Dim dtcommand As New MySqlCommand
            Dim structdocnum As New ModuleStructures.DOCUMENT_NUMBER_ITEMS
            Dim structdocnum_return As New ModuleStructures.DOCUMENT_NUMBER_ITEMS
            Dim sIDDoc_num As String

            Try
                dtcommand.Connection = myConn
                ' ORDER BY with LIMIT 1 hands out numbers in ascending iddoc_num order, so a
                ' series is consumed from the bottom up.
                dtcommand.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
                dtcommand.Parameters.AddWithValue("@iddoc_type", iddoc_type)
                dtadapter.SelectCommand = dtcommand
                dtadapter.Fill(dttable)

                With dttable
                    If .Rows.Count > 0 Then
                        sIDDoc_num = .Rows(0)("iddoc_num").ToString
                        ' Only a number with no transaction behind it is returned and marked used.
                        If Check_Tran_Exist(sIDDoc_num) = False Then
                            structdocnum_return.iddoc_num = .Rows(0)("iddoc_num").ToString
                            structdocnum_return.doc_num = .Rows(0)("doc_num").ToString
                            dtcommand.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                            dtcommand.Parameters.AddWithValue("@iddoc_num", structdocnum_return.iddoc_num)
                            dtcommand.ExecuteNonQuery()
                        Else
                            ' A number already tied to a transaction is still flagged used, so the
                            ' next call skips to the following free number. This call returns the
                            ' empty structure.
                            dtcommand.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                            dtcommand.Parameters.AddWithValue("@iddoc_num", .Rows(0)("iddoc_num").ToString)
                            dtcommand.ExecuteNonQuery()
                            MsgBox("Already exist " & .Rows(0)("doc_num").ToString)
                        End If
                    End If
                End With
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dttable.Dispose()
                dtadapter.Dispose()
                dtcommand.Dispose()
            End Try
            Return structdocnum_return
        End Function
        ''' <summary>
        ''' Reloads the transaction dataset for the current project and document type and rebinds
        ''' myBindingSourceTran to it.
        ''' </summary>
        Private Sub FillData_Tran()
            Try
                Dim iddoc_num As String = Nothing
                ' Clearing the tables first makes Fill create a fresh "tran" table, so Tables(0)
                ' below is always the newly loaded data.
                myDataSetTran.Tables.Clear()
                myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(Module1.ProjectID)
                myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)

                myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num

                myAdapterTran.Fill(myDataSetTran, "tran")
                myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

            Catch ex As Exception
                MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Finally
                ' Restores the cursor even when the fill fails, in case the caller showed a wait
                ' cursor.
                Me.Cursor = Cursors.Default
            End Try
        End Sub

    ''' <summary>
    ''' Prepares the shared command for proc_check_tran_exist once: one input parameter for the
    ''' document number and one Bit output parameter for the result. Check_Tran_Exist only sets
    ''' values on these parameters, so it cannot work before this has run.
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
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the prepared stored procedure for one document number and reads its output flag. A NULL
    ''' output, or any error (shown to the user), is reported as False.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num As Object) As Boolean
        Dim tran_exist As Boolean = False
        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = (iddoc_num)
            myCommandTranExist.ExecuteNonQuery()
            If IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) = False Then
                tran_exist = CBool(myCommandTranExist.Parameters("@_tran_exist").Value)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Return tran_exist
    End Function
    ''' <summary>
    ''' Loads the voucher detail lines for transaction id into a fresh "trandet" table and rebinds
    ''' it; AddCheckItem appends to this table.
    ''' </summary>
    Private Sub FillData_TranDetCV(ByVal id As Integer)
        Try
            myDataSetTranDetCV.Tables.Clear()
            myAdapterTranDetCV.SelectCommand.Parameters("@idtran").Value = CInt(id)
            myAdapterTranDetCV.Fill(myDataSetTranDetCV, "trandet")
            myBindingSourceTranDetCV.DataSource = myDataSetTranDetCV.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the paying bank, but only on a posted, unreleased loan whose detail grid
    ''' has rows. The chosen bank's id and GL account are kept for SelectCheckNumber and
    ''' AddCheckItem.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = False Then
                Exit Sub
            End If
            If CheckBoxReleased.Checked = True Then
                Exit Sub
            End If
            If dgvTranDet.RowCount <= 0 Then Exit Sub
            If fSelectBank.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' IDBankGL is the account credited later by AddCheckItem; IDBank limits which
                ' check numbers can be chosen.
                IDBank = CInt(fSelectBank.Idbank_return)
                IDBankGL = CInt(fSelectBank.Idgl4_return)
                TextBoxBank.Text = CStr(fSelectBank.bankname_return)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Admins skip the CV right check; everyone else needs AddRight_CV.
    ''' </summary>
    Private Sub ButtonBank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBank.Click
        If gbAdminStatus = False Then
            If AddRight_CV = False Then
                MsgBox("No access to CV", MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
        End If
        Call SelectBank_Our()
    End Sub

    ''' <summary>
    ''' Writes the disbursement for the current voucher. It adds a check for the net proceeds,
    ''' credits the same amount to the bank's GL account, links the loan to the transaction and
    ''' marks the check number used. Each table is saved separately, in that order.
    ''' </summary>
    Private Sub AddCheckItem()
        Try
            If gbAdminStatus = False Then
                If AddRight_CV = False Then
                    MsgBox("No access to CV", MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If
            End If
            ' Needs an existing transaction, at least one detail row, and a client on the first
            ' grid row, because that row supplies idclient and payee.
            If IDTran = 0 Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If dgvTranDet.Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) = True Then Exit Sub

            Dim net_proceeds As Double = 0

            ' Rounded to cents, e.g. "12500.456" becomes 12500.46. Non-numeric text makes CDbl
            ' throw, and the Catch below shows the message.
            net_proceeds = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)
            If net_proceeds > 0 Then

                Dim drCheck As DataRow = myDataSetCheck.Tables(0).NewRow
                drCheck("idtran") = IDTran
                drCheck("idbank_our") = IDBank
                ' The printed number stays blank; the chosen check is identified by idcheck_num
                ' from SelectCheckNumber.
                drCheck("check_number") = ""
                drCheck("idcheck_num") = IDCheck
                drCheck("check_date") = GetServerDate()
                drCheck("check_amount") = net_proceeds
                drCheck("idclient") = dgvTranDet.Rows(0).Cells("idclient").Value
                drCheck("payee") = dgvTranDet.Rows(0).Cells("account_name").Value
                ' Maker is cut to the first 30 characters of the company name.
                drCheck("maker") = Microsoft.VisualBasic.Left(gsCompanyName, 30)
                drCheck("deposited") = False
                drCheck("cleared") = False
                drCheck("cancelled") = False

                myDataSetCheck.Tables(0).Rows.Add(drCheck)
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                Dim drTranDetCV As DataRow = myDataSetTranDetCV.Tables(0).NewRow
                drTranDetCV("idtran") = IDTran
                ' Credit-only line on the bank GL account; debit is written as 0 and credit
                ' carries the net proceeds.
                drTranDetCV("idgl4") = IDBankGL
                drTranDetCV("debit") = 0
                drTranDetCV("credit") = net_proceeds

                myDataSetTranDetCV.Tables(0).Rows.Add(drTranDetCV)
                myBindingSourceTranDetCV.EndEdit()
                myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                'UPDATE TRANSACTION ID TO TABLE LOAN
                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                ' The loan dataset's first row is treated as the current loan.
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                'SET CHECK AS USED
                Set_CheckUsed(IDCheck)
            Else
                MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick a check number for the already chosen bank. It does nothing on a released
    ''' loan or an empty detail grid, and asks for a bank first while IDBank is 0.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Try
            If CheckBoxReleased.Checked = True Then
                Exit Sub
            End If
            If dgvTranDet.RowCount <= 0 Then Exit Sub
            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The bank id is handed to the dialog before it opens, so the list it shows can depend
            ' on the selected bank.
            fSelectCheckNumber.idbank_our_pass = IDBank
            If fSelectCheckNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                IDCheck = CInt(fSelectCheckNumber.idcheck_num_return)
                TextBoxCheckNumber.Text = CStr(fSelectCheckNumber.check_num_return)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Check selection is allowed only on a posted loan that is not flagged "no check", and then
    ''' only with admin status or the CV add right.
    ''' </summary>
    Private Sub ButtonCheckNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click
        If CheckBoxPosted.Checked = False Then
            Exit Sub
        End If
        If CheckBoxNocheck.Checked = True Then
            Exit Sub
        End If
        If gbAdminStatus = False Then
            If AddRight_CV = False Then
                MsgBox("No access to CV", MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
        End If

        Call SelectCheckNumber()


    End Sub
    ''' <summary>
    ''' Loads the check rows of transaction id into a fresh "check" table; AddCheckItem appends new
    ''' checks to this table.
    ''' </summary>
    Private Sub FillData_Check(ByVal id As Integer)
        Try
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = CInt(id)
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the voucher viewer modally for the current CV document number. It then reloads the
    ''' loan, since the viewer may have changed its data.
    ''' </summary>
    Private Sub ButtonViewVoucher_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButtonViewVoucher.Click
        If CV_iddoc_num <> "" Then
            Dim fCashDistview As New PririBex.frmTranCashDisbursementCheck_View
            fCashDistview.iddoc_num_pass = CV_iddoc_num
            fCashDistview.loan_number_pass = TextBoxLoanNumber.Text
            fCashDistview.ShowDialog()
            fCashDistview.Dispose()
            RefreshLoan()
        Else
            MsgBox("CV not yet created", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ButtonDeleteVoucher.Click
        Call Delete_CV()
    End Sub
    ''' <summary>
    ''' Removes the current voucher: frees its check number, deletes the tran row, frees the CV
    ''' document number and clears the loan's idtran. Then it resets every CV field on the form.
    ''' Posted loans are left untouched.
    ''' </summary>
    Private Sub Delete_CV()
        If CheckBoxPosted.Checked = True Then Exit Sub
        Dim dtcommand As New MySqlCommand
        Try
            If CV_iddoc_num <> "" Then
                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

                    Dim check_num_used As String = ""
                    ' Read before the DELETE, while IDTran still holds the voucher's id.
                    check_num_used = Get_IDCheck_Num(IDTran)

                    ReSet_CheckUsed(check_num_used)

                    dtcommand.Connection = myConn

                    dtcommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    dtcommand.Parameters.AddWithValue("@idtran", IDTran)
                    dtcommand.ExecuteNonQuery()

                    'FREE CV IN DOC_NUM
                    DocumentUnUsed(CV_iddoc_num)

                    'DELETE TRANSACTION ID TO TABLE LOAN
                    myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    ' Writes the cleared idtran back so the loan no longer points at the deleted
                    ' transaction.
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ' Zeroing these fields returns the form to its "no voucher" state; the buttons
                    ' above test CV_iddoc_num and IDBank against these empty values.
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
            dtcommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Regenerates the loan's post-dated checks from the amortization schedule. It first deletes
    ''' the existing ones, then adds one check per instalment with consecutive numbers starting at
    ''' the number entered.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If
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
        If IsNumeric(TextBoxNumberCheckToIssue.Text) = False Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The first amortization row (pay_order 0) is the opening balance, not an instalment.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < TextBoxNumberCheckToIssue.Text Then
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' Kept outside the Try so the Catch can roll back whatever was started.
        Dim myTransaction As MySqlTransaction = Nothing
        Try
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            'DELETE EXISTING PDC OF THE LOAN
            Dim dtcommand As New MySqlCommand
            dtcommand.Connection = myConn
            ' The delete runs inside this transaction, so a failure before Commit rolls it back
            ' with the rollback below.
            myTransaction = myConn.BeginTransaction()
            dtcommand.Transaction = myTransaction
            dtcommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            dtcommand.Parameters.AddWithValue("@idloan", Loan_ID)
            dtcommand.ExecuteNonQuery()
            dtcommand.Dispose()
            'END DELETE
            'ADD  NEW
            Dim dtable As DataTable = myDataSetAmortization.Tables(0)
            If dtable.Rows.Count > 0 Then  'IF VALIDATE THAT AMORTIZATION HAS DATA
                myDataSetPDC.Tables(0).Clear()
                Dim i As Integer
                Dim cbank_account As String
                Dim ccheck_number As Integer
                Dim cidbank As String
                Dim slenth_of_checks As Integer = 0

                Dim pay_no As String
                Dim pay_date As String
                Dim principal As Double
                Dim interest As Double
                Dim amount As Double

                cbank_account = Trim(TextBoxBankAccount.Text)
                ' Stored as Integer, so leading zeros are lost ("000450" becomes 450). A number
                ' beyond Integer range throws, which rolls back the delete.
                ccheck_number = Trim(TextBoxCheckNumberPDC.Text)
                cidbank = IDBankPDC

                ' Text such as "6" or "6.0" becomes 6 checks; the checks above have already
                ' limited it to the available instalments.
                slenth_of_checks = CInt(CDbl(TextBoxNumberCheckToIssue.Text))
                ' Starts at row 1 because row 0 is the opening balance. Check i takes instalment
                ' i's date and amounts.
                For i = 1 To slenth_of_checks
                    pay_no = ""
                    pay_date = ""
                    principal = 0
                    interest = 0
                    amount = 0
                    pay_no = dtable.Rows(i)("pay_order")
                    pay_date = dtable.Rows(i)("date_payment")
                    amount = dtable.Rows(i)("amount")
                    principal = dtable.Rows(i)("principal")
                    interest = dtable.Rows(i)("interest")
                    With myDataSetPDC.Tables(0)
                        Dim dr As DataRow = .NewRow
                        dr("pay_no") = pay_no
                        dr("idbank") = cidbank
                        dr("bank_account") = cbank_account
                        dr("check_date") = pay_date
                        dr("check_number") = ccheck_number
                        dr("check_amount") = amount
                        dr("principal") = principal
                        dr("interest") = interest
                        ' New checks carry no service fee, so check_amount equals the instalment
                        ' amount until the grid is edited.
                        dr("service_fee") = "0.00"
                        dr("idloan") = Loan_ID
                        .Rows.Add(dr)
                    End With
                    ' Consecutive numbering: a start of 1001 with 3 checks gives 1001, 1002 and
                    ' 1003.
                    ccheck_number = ccheck_number + 1
                Next
                Me.Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                myTransaction.Commit()
                ' Cleared so the Catch cannot roll back a transaction that was already committed.
                myTransaction = Nothing
                ' Reloads from the database so the grid shows the saved rows, then updates the
                ' totals.
                Call FillData_PDC()
                Call RefreshTotals()
            End If           'END IF VALIDATE THAT AMORTIZATION HAS DATA
            'END ADD NEW
        Catch ex As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the current loan's post-dated checks into a fresh "pdc" table and rebinds the grid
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
    ''' Stores the bank chosen for post-dated checks; ButtonCreatePDC copies IDBankPDC into every
    ''' generated check.
    ''' </summary>
    Private Sub ButtonSelectBank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                IDBankPDC = CInt(fSelectBankPDC.Idbank_return)
                TextBoxBankName.Text = CStr(fSelectBankPDC.bankname_return)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        ' On a posted loan this handler returns early, so no filtering is applied.
        If CheckBoxPosted.Checked = True Then Exit Sub
        ' Only digits and backspace (8) get through; any other key is
        ' blanked.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ""
        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the edited row's check amount as principal plus interest plus service fee. Each
    ''' part is rounded to cents and an empty cell counts as 0, e.g. 850.25 + 120.40 + empty gives
    ''' 970.65.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With Me.DataGridViewPDC
            Dim sum As Double = 0
            Dim principal_temp As Double = 0
            Dim interest_temp As Double = 0
            Dim service_fee_temp As Double = 0

            principal_temp = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            interest_temp = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            service_fee_temp = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)
            sum = Math.Round(sum + service_fee_temp, 2)
            .CurrentRow.Cells("check_amount").Value = principal_temp + interest_temp + service_fee_temp
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking the bank name cell of an unposted loan lets the user change that one check's
    ''' bank. The change is saved to the database at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked = True Then Exit Sub
        Dim dr As DataGridViewRow = DataGridViewPDC.CurrentRow
        If dr.Cells("bankname").Selected = True Then
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' Edits the bound data row rather than the grid cell, so the adapter update below
                ' sees the new idbank and bankname.
                With CType(myBindingSourcePDC.Current, DataRowView).Row
                    .Item("idbank") = fSelectBankPDC.Idbank_return
                    .Item("bankname") = fSelectBankPDC.bankname_return
                End With
                Me.Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
            End If
        End If

    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells, so the decimal-only handler is always
    ''' removed first. It is then added back only for the service_fee and check_amount cells.
    ''' Without the removal, handlers would pile up and the filter would carry over to other
    ''' columns.
    ''' </summary>
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf (e.Control) Is TextBox Then
            With Me.DataGridViewPDC
                Dim tbox As TextBox = CType(e.Control, TextBox)
                RemoveHandler tbox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler tbox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If

    End Sub
End Class
