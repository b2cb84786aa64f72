' Handles the co-maker grid, the search-and-reload of a loan, and which controls are editable,
' inside a loan application form. A co-maker is picked in a selection dialog and becomes a new row
' in myDataSetComaker. That row is saved elsewhere, whereas a deletion is written back at once
' through myAdapterComaker. RefreshLoan reloads every dataset for the current Loan_ID and then
' derives the control state, colours and totals from the loaded row. Loan_ID must be above zero
' before co-makers can be added.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
        ButtonCalculateAmort.Enabled = True

    End Sub
    ''' <summary>
    ''' Used when the loan is posted; ButtonSearch is set to True here, so another loan can still be
    ''' looked up while editing stays locked.
    ''' </summary>
    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
        ButtonCalculateAmort.Enabled = False

    End Sub

    Private Sub ToolStripButtonAddComaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub
    ''' <summary>
    ''' Non-admin users without AddRight leave silently, with no message. A Loan_ID of 0 or less
    ''' means the loan has no saved id yet, so the new row would have no idloan to reference.
    ''' </summary>
    Private Sub AddNewRecord_Comaker()

        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog() = DialogResult.OK Then
                Application.DoEvents()

                Dim dr_new As DataRow
                ' The new row is filled from the dialog's return values, with amount set to 0 so
                ' the user supplies it. The row is only added to the in-memory table; no Update is
                ' called here.
                dr_new = myDataSetComaker.Tables(0).NewRow
                dr_new("idloan") = Loan_ID
                dr_new("doc_num") = fSelectAccountRegister.doc_num_return
                dr_new("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                dr_new("idclient") = fSelectAccountRegister.idclient_return
                dr_new("client_code") = fSelectAccountRegister.client_code_return
                dr_new("account_name") = fSelectAccountRegister.client_name_return
                dr_new("idgl4") = fSelectAccountRegister.Idgl4_return
                dr_new("gl4_name") = fSelectAccountRegister.gl4_name_return
                dr_new("amount") = 0

                myDataSetComaker.Tables(0).Rows.Add(dr_new)
                ' Moving to the last position and then setting CurrentCell to the amount column
                ' lets the user type the co-maker's amount at once.
                myBindingSourceComaker.MoveLast()

                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker("amount", DataGridViewCoMaker.CurrentRow.Index)


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try


            ' Only admins may delete; anyone else exits without a prompt.
            If gbAdminStatus = False Then
                Exit Sub


            End If

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                myBindingSourceComaker.RemoveCurrent()
                ' EndEdit commits the removal to the table before Update sends the deletion to the
                ' database.
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                Call MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try


            ' The loaded_data flag keeps this handler from acting while the form is still filling
            ' its data, when the selection changes without any user action.
            If loaded_data = False Then
                Exit Sub
            End If

            Call FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
            ' The loan type's charges are reloaded and both rates are reset to 0. Any existing
            ' amortization is removed so a schedule computed under the previous type does not
            ' remain.
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0


            If Check_AmortizationExist() = True Then
                Call Remove_Amortization()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectLoanAll.ShowDialog() = DialogResult.OK Then
            Application.DoEvents()

            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()
        End If
    End Sub

    Private Sub RefreshLoan()


        ' Transaction, bank, check and CV fields are cleared first. A loan whose idtran is DBNull
        ' would otherwise still show the previous loan's values.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""
        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""


        Call FillDataLoan()
        Call FillData_Amortization()
        Call FillData_Comaker()

        Call FillData_TranDet(Loan_ID)

        Call FillData_PDC()

        Call Format_TextBox()

        ' The posted flag, read after FillDataLoan and Format_TextBox, decides whether editing
        ' controls are enabled.
        If CheckBoxPosted.Checked = True Then
            Call TableLayout_Disable()
        Else
            Call TableLayout_Enable()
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
        Call RefreshTotals()
        Call RefreshTotals_Amortization()
        Call CalculateBankWide()

        ' Rows(0) requires FillDataLoan to have loaded at least one row. Without one an exception
        ' reaches the caller, because this method has no Try.
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) = False Then
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            Call FillData_Tran()

        End If

        ' Snapshot of the interest-method and deduction radio buttons as loaded for this loan.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked

        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' The document date can be edited only while gbInitial_Mode is True.
        If (gbInitial_Mode = False) Then
            DateTimePickerDocDate.Enabled = False
        Else
            DateTimePickerDocDate.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Header colours of both grids change on focus and revert on losing it, showing which grid is
    ''' active.
    ''' </summary>
    Private Sub DataGridViewAmortization_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
        Call ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub

    Private Sub DataGridViewAmortization_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.LostFocus
        Call ColumnHeaderColor_LostFocus(DataGridViewAmortization)

    End Sub

    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus
        Call ColumnHeaderColor_GotFocus(DataGridViewCoMaker)

    End Sub

    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus
        Call ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub

End Class
