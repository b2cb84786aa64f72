Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    ''table tran_det for credit/debit approved, paid amount

    ''for the loan's data

    ''table loan_co_maker

    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
        ButtonCalculateAmort.Enabled = True
        ButtonRefresh.Enabled = True
    End Sub

    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ' Search stays enabled on a posted loan so another loan can still be loaded.
        ButtonSearch.Enabled = True
        ButtonCalculateAmort.Enabled = False
        ButtonRefresh.Enabled = False
    End Sub

    ''' <summary>
    ''' Admins may always add co-makers; other users need AddRight.
    ''' </summary>
    Private Sub ToolStripButtonAddComaker_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub

    Private Sub AddNewRecord_Comaker()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            ' Co-maker rows are keyed by idloan, so a loan must be loaded or saved before one can
            ' be attached.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
            ' Nothing is written if the register picker is cancelled.
            If fSelectAccountRegister.ShowDialog() = DialogResult.OK Then
                Application.DoEvents()
                Dim patientRow As DataRow = myDataSetComaker.Tables(0).NewRow
                patientRow("idloan") = Loan_ID
                patientRow("doc_num") = fSelectAccountRegister.doc_num_return
                patientRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                patientRow("idclient") = fSelectAccountRegister.idclient_return
                patientRow("client_code") = fSelectAccountRegister.client_code_return
                patientRow("account_name") = fSelectAccountRegister.client_name_return
                patientRow("idgl4") = fSelectAccountRegister.Idgl4_return
                patientRow("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' Amount starts at zero and is typed into the grid afterwards.
                patientRow("amount") = 0
                myDataSetComaker.Tables(0).Rows.Add(patientRow)
                ' Pending grid edits are committed before Update so the adapter sees them.
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                ' The table is reloaded after saving so the grid shows the stored rows.
                FillData_Comaker()
                ' The new row is expected to come last after the reload, so its amount cell is
                ' selected for the user to type into.
                myBindingSourceComaker.MoveLast()
                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("amount", DataGridViewCoMaker.CurrentRow.Index)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a register account to the ledger lines of the current loan, using the same rights and
    ''' saved-loan checks as adding a co-maker.
    ''' </summary>
    Private Sub Add_CreditAccount_NetProceed()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
            If fSelectAccountRegister.ShowDialog() = DialogResult.OK Then

                Application.DoEvents()
                Dim patientRow As DataRow = myDataSetTranDet.Tables(0).NewRow
                patientRow("idloan") = Loan_ID
                patientRow("doc_num_ar") = fSelectAccountRegister.doc_num_return
                patientRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                patientRow("idclient") = fSelectAccountRegister.idclient_return
                patientRow("client_code") = fSelectAccountRegister.client_code_return
                patientRow("account_name") = fSelectAccountRegister.client_name_return
                patientRow("idgl4") = fSelectAccountRegister.Idgl4_return
                patientRow("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' All four amount columns start at zero so the new line carries no amount until it
                ' is edited.
                patientRow("debit") = 0
                patientRow("credit") = 0
                patientRow("debit2") = 0
                patientRow("credit2") = 0
                myDataSetTranDet.Tables(0).Rows.Add(patientRow)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

                dgvTranDet.Focus()
                ' Reloads the ledger lines so the grid shows the stored rows.
                FillData_TranDet(Loan_ID)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only admins may delete co-makers; AddRight alone is not enough.
            If gbAdminStatus = False Then
                Exit Sub
            End If
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                myBindingSourceComaker.RemoveCurrent()
                myBindingSourceComaker.EndEdit()
                ' RemoveCurrent only marks the row; Update sends the delete to the database.
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxLoanType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' Changes made before loaded_data is set are ignored, so filling the combo does not
            ' reload charges or clear the rates.
            If loaded_data = False Then Exit Sub
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
            ' Switching loan type clears both rates, so they must be entered again for the new
            ' type.
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonSearch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectLoanAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()
        End If
    End Sub
    ''' <summary>
    ''' Reloads every part of the screen for Loan_ID and Client_ID. The loan query must return at
    ''' least one row, because Rows(0) is read without a check.
    ''' </summary>
    Private Sub RefreshLoan()

        ' Clears the previous loan's transaction, bank and check values. A loan without idtran
        ' would otherwise show the last loan's voucher.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""
        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()
        FillData_TranDet(Loan_ID)
        FillData_PDC()
        FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
        ComboBoxChargesType1.SelectedValue = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")
        If myDataSetLoan.Tables(0).Rows(0)("addon") Then
            RadioButtonAddOn1.Checked = True
        Else
            RadioButtonDeductedInAdvance1.Checked = True
        End If
        CheckBoxServiceFeeAddOn.Checked = myDataSetLoan.Tables(0).Rows(0)("service_add_on")
        CheckBoxServiceFeeAmortize.Checked = myDataSetLoan.Tables(0).Rows(0)("service_amortize")
        CheckBoxDeclining.Checked = myDataSetLoan.Tables(0).Rows(0)("declining")
        TextBoxTerms.Text = myDataSetLoan.Tables(0).Rows(0)("Terms")
        TextBoxNumberPayment.Text = myDataSetLoan.Tables(0).Rows(0)("numberpayment")
        TextBoxInterestRate.Text = myDataSetLoan.Tables(0).Rows(0)("interest_rate")
        TextBoxServiceFeeRate.Text = myDataSetLoan.Tables(0).Rows(0)("service_rate")
        TextBoxServiceFeeFixAmt.Text = myDataSetLoan.Tables(0).Rows(0)("service_amount")
        Format_TextBox()
        ''Enable/Disable tablelayout
        If CheckBoxPosted.Checked Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If

        If CheckBoxClosed.Checked Then
            CheckBoxClosed.ForeColor = Drawing.Color.Red
        Else
            CheckBoxClosed.ForeColor = Drawing.Color.Black
        End If

        If CheckBoxPosted.Checked Then
            CheckBoxPosted.ForeColor = Drawing.Color.Green
        Else
            CheckBoxPosted.ForeColor = Drawing.Color.Black

        End If

        ' Totals are computed after the loan fields and grids are loaded.
        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()
        ''get tran
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) Then
            ''no record yet
        Else
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            ' The voucher number is resolved in two steps: first from the transaction id, then
            ' from that document id.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If

        ' Keeps the method and charge options as they were loaded, before the user changes
        ' anything.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked
        ' The document date can be edited only while gbInitial_Mode is set.
        If gbInitial_Mode Then
            DateTimePickerDocDate.Enabled = True
        Else
            DateTimePickerDocDate.Enabled = False
        End If


    End Sub

    Private Sub DataGridViewCoMaker_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCoMaker.CellValidated
        With Me.DataGridViewCoMaker
            ' A cell still being edited has its text trimmed before the commit.
            If .Item(e.ColumnIndex, e.RowIndex).IsInEditMode Then .CurrentCell.Value = Trim(CStr(.Item(e.ColumnIndex, e.RowIndex).EditedFormattedValue))
        End With
        ' Every validated cell is saved to the database at once, not on Save.
        Try
            Me.myBindingSourceComaker.EndEdit()
            myAdapterComaker.Update(myDataSetComaker.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Exit Sub

    End Sub
End Class
