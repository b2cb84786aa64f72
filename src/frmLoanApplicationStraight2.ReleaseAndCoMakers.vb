' Lets a user edit, cancel, release and inspect a loan on this form, and manage its co-makers and
' credit lines, with each grid change written straight to the database through its data adapter.
' RefreshLoan is the hub: it clears any voucher, bank and check data left from the last loan,
' refills every grid from Loan_ID, copies row 0 of the loan table into the controls, and locks the
' buttons once the loan is posted. Cancel and release flip a status checkbox, persist it with
' SaveDataTable, and put the checkbox back if the save or posting fails. Admin status
' (gbAdminStatus) or AddRight gates most actions.
Option Compare Text

Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Filters keys typed into the service fee rate. Only digits, backspace (8) and period (46)
    ''' pass; any other key becomes vbNullChar, which cancels it. It then records in the
    ''' decimal_point field whether the caret sits on the decimal side of the value.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Dim point As Integer
        Dim cur_pos As Integer
        Try
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = vbNullChar
            End If
            'check single time insertion of decimal point
            If Asc(e.KeyChar) = 46 Then
                ' InStr is 1-based and returns 0 when there is no match, so a non-zero result
                ' means a period is already present and the new one is dropped.
                If InStr(Me.TextBoxServiceFeeRate.Text, ".") Then e.KeyChar = vbNullChar
                ' A period typed into a value that already has one selects the last four
                ' characters, so the next digits overwrite the decimals. A first period is typed
                ' as is.
                Dim places As Integer = 4
                If InStr(Me.TextBoxServiceFeeRate.Text, ".") <> 0 AndAlso Me.TextBoxServiceFeeRate.Text.Length > places Then
                    Me.TextBoxServiceFeeRate.SelectionStart = Me.TextBoxServiceFeeRate.Text.Length - places
                    Me.TextBoxServiceFeeRate.SelectionLength = places
                End If
            End If
            ' point is the 1-based position of the period, or 0 when there is none, while
            ' SelectionStart is a 0-based caret index. For "12.5", point is 3: a caret at index 2
            ' (just before the period) gives False, and a caret at index 3 gives True. With no
            ' period, point is 0, so decimal_point is always True.
            point = InStr(Me.TextBoxServiceFeeRate.Text, ".")
            cur_pos = Me.TextBoxServiceFeeRate.SelectionStart
            If cur_pos < point Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the cancelled state of the loan. The document date must pass
    ''' Compare_SystemDate_DocDate and the user must be an admin. The checkbox is flipped before
    ''' SaveDataTable so the new state is what gets saved, and it is flipped back if the save
    ''' returns False, so the screen never shows a state that was not stored.
    ''' </summary>
    Private Sub CancelTran()
        Dim ad As Integer
        If Compare_SystemDate_DocDate(Me.DateTimePickerDocDate.Value) = False Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        If gbAdminStatus = False Then Exit Sub

        Try
            If Me.CheckBoxCancelled.Checked = True Then
                ad = MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If ad = vbYes Then
                    Me.CheckBoxCancelled.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default

                        ' The audit text is "#<loan number> / <date as yyyy-MMM-dd>". It is
                        ' written only after a successful save.
                        audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                        audit_reference = "#" & Me.TextBoxLoanNumber.Text
                        audit_activity = "UN-CANCELLED"
                        audit_str = audit_reference & " / " & audit_doc_date
                        Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                        MsgBox("UN-Cancel successful.", vbInformation, Me.Text)
                    Else
                        Me.CheckBoxCancelled.Checked = True
                    End If
                End If
            Else
                ad = MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If ad = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    'allow update
                    Me.CheckBoxCancelled.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default

                        audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                        audit_reference = "#" & Me.TextBoxLoanNumber.Text
                        audit_activity = "CANCELLED"
                        audit_str = audit_reference & " / " & audit_doc_date
                        Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                        MsgBox("Cancel successful.", vbInformation, Me.Text)
                    Else
                        Me.CheckBoxCancelled.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Restores the cursor on every path, including early returns inside the Try and
            ' exceptions, because the cancel branch sets a wait cursor.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Releases or un-releases the loan. Only an admin can do this, and only while the loan is not
    ''' posted. Releasing also ticks Posted, so any later call exits at the Posted check; the
    ''' un-release branch can therefore run only when Released is ticked but Posted is not.
    ''' </summary>
    Private Sub ReleaseLoan()
        Dim ad As Integer
        If gbAdminStatus = False Then Exit Sub
        If Me.CheckBoxPosted.Checked = True Then Exit Sub
        Try
            If Me.CheckBoxReleased.Checked = True Then
                ad = MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If ad = vbYes Then
                    Me.CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", vbInformation, Me.Text)
                    End If
                End If
            Else
                ad = MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If ad = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    'allow update
                    Me.CheckBoxReleased.Checked = True
                    Me.CheckBoxPosted.Checked = True
                    If LoanVoucher_Post(CV_iddoc_num) = True Then
                        If SaveDataTable() = True Then
                            Me.Cursor = Cursors.Default
                            MsgBox("LOAN RELEASED successful.", vbInformation, Me.Text)
                        End If
                    Else
                        Me.CheckBoxReleased.Checked = False
                        Me.CheckBoxPosted.Checked = False
                        MsgBox("LOAN RELEASED Failed.", vbInformation, Me.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the editing buttons on the form. RefreshLoan calls it when the loan is not posted.
    ''' </summary>
    Private Sub TableLayout_Enable()
        Me.ButtonSelectClient.Enabled = True
        Me.BindingNavigatorComaker.Enabled = True
        Me.ButtonSave.Enabled = True
        Me.ButtonDelete.Enabled = True
        Me.ButtonSearch.Enabled = True
        Me.ButtonStartingNumber.Enabled = True
        Me.ButtonAdd.Enabled = True
        Me.ButtonCalculateAmort.Enabled = True
        Me.ButtonRefresh.Enabled = True
    End Sub
    ''' <summary>
    ''' Locks editing for a posted loan but keeps Search enabled so another loan can be opened. It
    ''' does not touch ButtonStartingNumber or ButtonAdd.
    ''' </summary>
    Private Sub TableLayout_Disable()
        Me.ButtonSelectClient.Enabled = False
        Me.BindingNavigatorComaker.Enabled = False
        Me.ButtonSave.Enabled = False
        Me.ButtonDelete.Enabled = False
        Me.ButtonSearch.Enabled = True
        Me.ButtonCalculateAmort.Enabled = False
        Me.ButtonRefresh.Enabled = False
    End Sub


    Private Sub ToolStripButtonAddComaker_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub

    ''' <summary>
    ''' Adds a co-maker row from the account picked in fSelectAccountRegister. Non-admins need
    ''' AddRight. The loan must already be saved (Loan_ID above 0) because the row stores idloan.
    ''' The amount starts at 0 and the row goes to the database at once through
    ''' myAdapterComaker.Update. FillData_Comaker is then called, and the last row's amount cell is
    ''' made current so the user can type the amount.
    ''' </summary>
    Private Sub AddNewRecord_Comaker()
        Dim dr As DataRow
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If Me.Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                dr = myDataSetComaker.Tables(0).NewRow()

                dr("idloan") = Me.Loan_ID
                dr("doc_num") = fSelectAccountRegister.doc_num_return
                dr("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                dr("idclient") = fSelectAccountRegister.idclient_return
                dr("client_code") = fSelectAccountRegister.client_code_return
                dr("account_name") = fSelectAccountRegister.client_name_return
                dr("idgl4") = fSelectAccountRegister.Idgl4_return
                dr("gl4_name") = fSelectAccountRegister.gl4_name_return
                dr("amount") = 0

                myDataSetComaker.Tables(0).Rows.Add(dr)
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))

                FillData_Comaker()
                myBindingSourceComaker.MoveLast()
                Me.DataGridViewCoMaker.Focus()
                Me.DataGridViewCoMaker.CurrentCell = Me.DataGridViewCoMaker.Item("amount", Me.DataGridViewCoMaker.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a zero-valued detail line for the account picked in fSelectAccountRegister. It is
    ''' blocked once the loan is posted or released, needs AddRight for non-admins, and needs a
    ''' saved loan (Loan_ID above 0).
    ''' </summary>
    Private Sub Add_CreditAccount_NetProceed()

        Dim dr As DataRow
        Try
            If Me.CheckBoxPosted.Checked = True Then Exit Sub
            If Me.CheckBoxReleased.Checked = True Then Exit Sub

            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If Me.Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                dr = myDataSetTranDet.Tables(0).NewRow()

                dr("idloan") = Me.Loan_ID
                dr("doc_num_ar") = fSelectAccountRegister.doc_num_return
                dr("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                dr("idclient") = fSelectAccountRegister.idclient_return
                dr("client_code") = fSelectAccountRegister.client_code_return
                dr("account_name") = fSelectAccountRegister.client_name_return

                dr("idgl4") = fSelectAccountRegister.Idgl4_return
                dr("gl4_name") = fSelectAccountRegister.gl4_name_return
                dr("debit") = 0
                dr("credit") = 0
                dr("debit2") = 0
                dr("credit2") = 0

                myDataSetTranDet.Tables(0).Rows.Add(dr)

                ' Moves the grid to the credit cell of the current row before the insert is pushed
                ' to the database. FillData_TranDet then reloads the lines for this loan.
                Me.dgvTranDet.CurrentCell = Me.dgvTranDet.Item("credit", Me.dgvTranDet.CurrentRow.Index)

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myBindingSourceTranDet.MoveLast()
                Me.dgvTranDet.Focus()

                FillData_TranDet(Me.Loan_ID)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Admin-only removal of the current co-maker. DefaultButton2 makes No the default answer.
    ''' RemoveCurrent marks the row deleted, and Update then sends the delete to the database.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDelete.Click
        Dim aa As Integer
        Try
            If gbAdminStatus = False Then Exit Sub


            aa = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If aa = vbYes Then

                myBindingSourceComaker.RemoveCurrent()
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' loaded_data stops this handler while the form is filling its data, so loading a saved loan
    ''' does not wipe its stored rates. A real change of loan type reloads that type's charges and
    ''' resets both rates to 0.
    ''' </summary>
    Private Sub ComboBoxLoanType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            If Me.loaded_data = False Then Exit Sub
            FillData_LoanCharges(Me.ComboBoxLoanType.SelectedValue)
            Me.TextBoxInterestRate.Text = 0
            Me.TextBoxServiceFeeRate.Text = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the chosen loan: the IDs come back from the selection dialog and RefreshLoan reloads
    ''' everything for them.
    ''' </summary>
    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click

        If Me.fSelectLoanAll.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            Me.Loan_ID = fSelectLoanAll.Idloan_return
            Me.Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()

        End If

    End Sub
    ''' <summary>
    ''' Voucher, bank and check state is cleared first, so a loan with a null idtran does not show
    ''' the previous loan's voucher. FillDataLoan must run before the lines below, which read row 0
    ''' of myDataSetLoan and expect it to exist.
    ''' </summary>
    Private Sub RefreshLoan()
        Me.IDTran = 0
        Me.IDBank = 0
        Me.IDBankGL = 0
        Me.IDCheck = 0
        Me.CV_iddoc_num = ""
        Me.TextBoxBank.Text = ""
        Me.TextBoxCheckNumber.Text = ""
        Me.TextBoxCVDocNum.Text = ""

        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()
        FillData_TranDet(Me.Loan_ID)
        FillData_PDC()
        FillData_LoanCharges(Me.ComboBoxLoanType.SelectedValue)

        Me.ComboBoxChargesType1.SelectedValue = Me.myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")


        If Me.myDataSetLoan.Tables(0).Rows(0)("addon") Then
            Me.RadioButtonAddOn1.Checked = True
        Else
            Me.RadioButtonDeductedInAdvance1.Checked = True
        End If
        Me.CheckBoxServiceFeeAddOn.Checked = Me.myDataSetLoan.Tables(0).Rows(0)("service_add_on")
        Me.CheckBoxServiceFeeAmortize.Checked = Me.myDataSetLoan.Tables(0).Rows(0)("service_amortize")
        Me.CheckBoxDeclining.Checked = Me.myDataSetLoan.Tables(0).Rows(0)("declining")

        Me.TextBoxTerms.Text = Me.myDataSetLoan.Tables(0).Rows(0)("Terms")
        Me.TextBoxNumberPayment.Text = Me.myDataSetLoan.Tables(0).Rows(0)("numberpayment")
        Me.TextBoxInterestRate.Text = Me.myDataSetLoan.Tables(0).Rows(0)("interest_rate")
        Me.TextBoxServiceFeeRate.Text = Me.myDataSetLoan.Tables(0).Rows(0)("service_rate")
        Me.TextBoxServiceFeeFixAmt.Text = Me.myDataSetLoan.Tables(0).Rows(0)("service_amount")


        ' Status checkboxes are read after the fill, so the lock state and colours match the
        ' loaded loan. Posted decides whether editing buttons and ButtonSetDate are enabled.
        Format_TextBox()

        If CheckBoxPosted.Checked = True Then
            Me.TableLayout_Disable()
            Me.ButtonSetDate.Enabled = False
        Else
            Me.TableLayout_Enable()
            Me.ButtonSetDate.Enabled = True
        End If

        If CheckBoxClosed.Checked = True Then
            CheckBoxClosed.ForeColor = Color.Red
        Else
            CheckBoxClosed.ForeColor = Color.Black
        End If
        If CheckBoxPosted.Checked = True Then
            CheckBoxPosted.ForeColor = Color.Green
        Else
            CheckBoxPosted.ForeColor = Color.Black
        End If
        If CheckBoxReleased.Checked = True Then
            CheckBoxReleased.ForeColor = Color.Green
        Else
            CheckBoxReleased.ForeColor = Color.Black
        End If
        If CheckBoxCancelled.Checked = True Then
            CheckBoxCancelled.ForeColor = Color.Red
        Else
            CheckBoxCancelled.ForeColor = Color.Black
        End If


        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()

        ' A voucher is loaded only when the loan row has an idtran. CV_iddoc_num set here is what
        ' ReleaseLoan later passes to LoanVoucher_Post.
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) = False Then
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If

        ' Saves the radio button states as loaded, after the add-on and deducted-in-advance choice
        ' was set from the row.
        r_straight = Me.RadioButtonStraight.Checked
        r_dim = Me.RadioButtonDiminishing.Checked
        r_addon = Me.RadioButtonAddOn1.Checked
        r_deducted = Me.RadioButtonDeductedInAdvance1.Checked


    End Sub

    ''' <summary>
    ''' Saves after every validated cell, so each edit to a co-maker amount reaches the database
    ''' without pressing Save.
    ''' </summary>
    Private Sub DataGridViewCoMaker_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewCoMaker.CellValidated
        Try
            myBindingSourceComaker.EndEdit()
            myAdapterComaker.Update(myDataSetComaker.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewCoMaker_GotFocus(sender As Object, e As EventArgs) Handles DataGridViewCoMaker.GotFocus

    End Sub

    Private Sub DataGridViewCoMaker_LostFocus(sender As Object, e As EventArgs) Handles DataGridViewCoMaker.LostFocus

    End Sub

End Class
