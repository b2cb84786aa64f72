' Manages a loan's co-maker and transaction detail rows and the loading of a chosen loan into the
' form. New rows come from the account register picker, get Loan_ID as their idloan and are
' written to MySQL at once through their adapter, and then the grid is reloaded. Loan_ID,
' Client_ID, gbAdminStatus and AddRight are shared with the rest of the form, and rows can only be
' added after the loan has been saved, which is when Loan_ID becomes positive. RefreshLoan
' rebuilds every section of the form from the loan dataset and then locks or unlocks the buttons
' by posted status.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Turns the editing buttons back on; RefreshLoan calls this when the loaded loan is not
    ''' posted.
    ''' </summary>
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

    ''' <summary>
    ''' Called by RefreshLoan for a posted loan; editing is turned off, but the search button stays
    ''' on so another loan can still be opened.
    ''' </summary>
    Private Sub TableLayout_Disable()

        ButtonSelectClient.Enabled = False

        BindingNavigatorComaker.Enabled = False

        ButtonSave.Enabled = False

        ButtonDelete.Enabled = False

        ButtonSearch.Enabled = True

        ButtonCalculateAmort.Enabled = False

        ButtonRefresh.Enabled = False

    End Sub


    Private Sub ToolStripButtonAddComaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub

    ''' <summary>
    ''' Adds a co-maker row by picking an account, saving it straight to the database and leaving
    ''' the cursor on its amount cell.
    ''' </summary>
    Private Sub AddNewRecord_Comaker()

        Try
            ' Users who are neither admins nor hold the add right leave quietly, with no message.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' The new row must carry the saved loan's idloan, so an unsaved loan, whose Loan_ID is
            ' zero or less, is refused.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Lets the form repaint after the picker closes, before the database work starts.
                Application.DoEvents()

                Dim myRow As DataRow
                myRow = myDataSetComaker.Tables(0).NewRow

                myRow("idloan") = Loan_ID
                myRow("doc_num") = fSelectAccountRegister.doc_num_return
                myRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                myRow("idclient") = fSelectAccountRegister.idclient_return
                myRow("client_code") = fSelectAccountRegister.client_code_return
                myRow("account_name") = fSelectAccountRegister.client_name_return

                myRow("idgl4") = fSelectAccountRegister.Idgl4_return
                myRow("gl4_name") = fSelectAccountRegister.gl4_name_return

                ' The amount starts at zero and is typed into the grid later;
                ' DataGridViewCoMaker_CellValidated saves that edit.
                myRow("amount") = 0


                myDataSetComaker.Tables(0).Rows.Add(myRow)

                myBindingSourceComaker.EndEdit()
                ' Sends the added row to the database as an insert.
                myAdapterComaker.Update(myDataSetComaker.Tables(0))

                ' Reloads the co-maker grid so it shows the rows as they now stand in the
                ' database.
                FillData_Comaker()

                myBindingSourceComaker.MoveLast()

                DataGridViewCoMaker.Focus()
                ' After MoveLast the current row is the last row, so the cursor lands on that
                ' row's amount column.
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("amount", DataGridViewCoMaker.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Adds a transaction detail row for the net proceeds account, with both debit and credit pairs
    ''' set to zero. It follows the same pattern as the co-maker add but is also blocked once the
    ''' loan is posted or released.
    ''' </summary>
    Private Sub Add_CreditAccount_NetProceed()

        Try

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If CheckBoxReleased.Checked = True Then
                Exit Sub
            End If

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                Dim myRow As DataRow
                myRow = myDataSetTranDet.Tables(0).NewRow

                myRow("idloan") = Loan_ID
                myRow("doc_num_ar") = fSelectAccountRegister.doc_num_return
                myRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                myRow("idclient") = fSelectAccountRegister.idclient_return
                myRow("client_code") = fSelectAccountRegister.client_code_return
                myRow("account_name") = fSelectAccountRegister.client_name_return

                myRow("idgl4") = fSelectAccountRegister.Idgl4_return
                myRow("gl4_name") = fSelectAccountRegister.gl4_name_return


                myRow("debit") = 0
                myRow("credit") = 0

                myRow("debit2") = 0
                myRow("credit2") = 0


                myDataSetTranDet.Tables(0).Rows.Add(myRow)

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myBindingSourceTranDet.MoveLast()
                ' Puts the cursor on the credit cell of the last row so the user can type the
                ' credit amount.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)


                dgvTranDet.Focus()
                ' Reloads the detail grid for this loan after positioning.
                FillData_TranDet(Loan_ID)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Only admins may delete, and the add right is not checked here. The confirmation box defaults
    ''' to No through DefaultButton2.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            Dim ans As Integer
            ans = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = MsgBoxResult.Yes Then

                ' Removes the current row from the binding source; the Update below then sends it
                ' as a delete.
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
    ''' Reloads the charges for a newly chosen loan type and clears both rates so they must be
    ''' entered again.
    ''' </summary>
    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' Changes raised while loaded_data is false are ignored, so they neither reload
            ' charges nor reset the rates.
            If Not loaded_data Then
                Exit Sub
            End If

            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

        ' The picker hands back both the loan id and the client id; they go into the shared fields
        ' before RefreshLoan reads them.
        If fSelectLoanAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()

            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()

        End If

    End Sub

    ''' <summary>
    ''' Clears the cheque and voucher state first, so a loan with no idtran does not show the
    ''' previous loan's bank, cheque or voucher. It then fills every grid for Loan_ID and reads
    ''' settings from Rows(0) of the loan dataset, which must hold a row.
    ''' </summary>
    Private Sub RefreshLoan()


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

        FillData_TranDet(CInt(Loan_ID))

        FillData_PDC()

        FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
        ' The loan's charge type is set only after the charges for the loan type have been loaded.
        ComboBoxChargesType1.SelectedValue = myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type")

        ' A true addon value selects add-on; any other value selects deducted in advance.
        If myDataSetLoan.Tables(0).Rows(0).Item("addon") Then
            RadioButtonAddOn1.Checked = True
        Else
            RadioButtonDeductedInAdvance1.Checked = True
        End If

        CheckBoxServiceFeeAddOn.Checked = myDataSetLoan.Tables(0).Rows(0).Item("service_add_on")
        CheckBoxServiceFeeAmortize.Checked = myDataSetLoan.Tables(0).Rows(0).Item("service_amortize")
        CheckBoxDeclining.Checked = myDataSetLoan.Tables(0).Rows(0).Item("declining")

        TextBoxTerms.Text = myDataSetLoan.Tables(0).Rows(0).Item("Terms")
        TextBoxNumberPayment.Text = myDataSetLoan.Tables(0).Rows(0).Item("numberpayment")
        TextBoxInterestRate.Text = myDataSetLoan.Tables(0).Rows(0).Item("interest_rate")
        TextBoxServiceFeeRate.Text = myDataSetLoan.Tables(0).Rows(0).Item("service_rate")
        TextBoxServiceFeeFixAmt.Text = myDataSetLoan.Tables(0).Rows(0).Item("service_amount")
        ' Formatting runs after all the number boxes are filled, so it applies to the loaded
        ' values.
        Format_TextBox()


        If CheckBoxPosted.Checked Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If

        ' Red marks closed or cancelled loans, green marks posted or released ones, and black
        ' marks any status that is off.
        If CheckBoxClosed.Checked Then
            CheckBoxClosed.ForeColor = Color.Red
        Else
            CheckBoxClosed.ForeColor = Color.Black
        End If

        If CheckBoxPosted.Checked Then
            CheckBoxPosted.ForeColor = Color.Green
        Else
            CheckBoxPosted.ForeColor = Color.Black
        End If

        If CheckBoxReleased.Checked Then
            CheckBoxReleased.ForeColor = Color.Green
        Else
            CheckBoxReleased.ForeColor = Color.Black
        End If

        If CheckBoxCancelled.Checked Then
            CheckBoxCancelled.ForeColor = Color.Red
        Else
            CheckBoxCancelled.ForeColor = Color.Black
        End If

        ' Totals are worked out last, after every grid has been filled.
        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()

        ' A null idtran means the loan has no voucher yet. Otherwise idtran leads to the voucher's
        ' iddoc_num, and that leads to the document number shown on the form.
        If Not IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idtran")) Then


            IDTran = CInt(myDataSetLoan.Tables(0).Rows(0).Item("idtran"))

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)

            FillData_Tran()

        End If

        ' Stores the current rate and charge radio states in the r_ fields.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' The document date can be edited only in initial mode.
        If Not gbInitial_Mode Then
            DateTimePickerDocDate.Enabled = False
        Else
            DateTimePickerDocDate.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each validated cell is committed and the whole co-maker table is written to the database, so
    ''' amount edits are saved without pressing Save.
    ''' </summary>
    Private Sub DataGridViewCoMaker_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCoMaker.CellValidated
        Try
            myBindingSourceComaker.EndEdit()
            myAdapterComaker.Update(myDataSetComaker.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus

    End Sub

    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus

    End Sub


End Class
