' Manages the co-makers and loan lookup on the housing loan form. Adding a co-maker needs a saved
' loan. It copies the account picked in a selection dialog into a new in-memory row. Deleting
' removes the current row and writes the table to the database through the co-maker adapter.
' Searching stores the chosen loan and client ids, then RefreshLoan reloads every dataset,
' recomputes totals and enables or locks the buttons depending on whether the loan is posted.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationHousing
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
    ''' Leaves ButtonSearch enabled so another loan can still be opened. ButtonStartingNumber and
    ''' ButtonAdd keep whatever state they already had.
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

    ''-- Adding a New Record
    Private Sub AddNewRecord_Comaker()
        Try
            ' Admins always pass. Other users need AddRight.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' Each co-maker row stores idloan, so the loan must already have a positive id from
            ' saving.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()



                Dim drow As DataRow = myDataSetComaker.Tables(0).NewRow()

                drow("idloan") = Loan_ID

                drow("doc_num") = fSelectAccountRegister.doc_num_return
                drow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                drow("idclient") = fSelectAccountRegister.idclient_return
                drow("client_code") = fSelectAccountRegister.client_code_return
                drow("account_name") = fSelectAccountRegister.client_name_return
                drow("idgl4") = fSelectAccountRegister.Idgl4_return
                drow("gl4_name") = fSelectAccountRegister.gl4_name_return

                ' The amount starts at zero. The last lines put the cursor in that cell so the
                ' user can type it.
                drow("amount") = 0


                ' This changes only the in-memory table. No adapter Update runs here.
                myDataSetComaker.Tables(0).Rows.Add(drow)
                ' Moving to the last row makes the grid's current row the new one, which the
                ' CurrentCell line relies on.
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

            ' Deleting is for admins only, while adding also accepts AddRight.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                Me.myBindingSourceComaker.RemoveCurrent()
                ' EndEdit commits pending edits first. Update then sends every pending change in
                ' the table, including co-makers added but not yet saved.
                Me.myBindingSourceComaker.EndEdit()
                Me.myAdapterComaker.Update(Me.myDataSetComaker.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' Returns at once while loaded_data is False, so none of the resets below run until
            ' that flag is set.
            If loaded_data = False Then Exit Sub

            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)

            ' The rates are cleared for the new loan type. Any amortization built on the old terms
            ' is removed below.
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0


            If Check_AmortizationExist() = True Then
                Remove_Amortization()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        ' The housing GL id is handed to the dialog before it opens.
        fSelectLoanAll.idgl4_housing_pass = Housing_Loan_Code_ID

        If fSelectLoanAll.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()

            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return


            RefreshLoan()
        End If
    End Sub

    Private Sub RefreshLoan()

        ' Clears the check voucher state from the previously shown loan. The code sets it again
        ' only when the new loan has an idtran.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""

        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""


        ' The loan is filled first because the checkbox tests and the idtran lookup below read its
        ' data.
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()
        FillData_TranDet(Loan_ID)
        FillData_PDC()

        Format_TextBox()


        '----------------------------------------------------------------------
        'Refresh Security options
        '----------------------------------------------------------------------

        If CheckBoxPosted.Checked = True Then
            ' A posted loan locks the editing buttons. An unposted one unlocks them.
            TableLayout_Disable()
        Else
            TableLayout_Enable()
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

        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()

        '----------------------------------------------------------------------
        'Get Tran delivery
        '----------------------------------------------------------------------
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) = False Then
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            ' The voucher's document id is found from the tran, and the displayed document number
            ' from that id.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)

            FillData_Tran()
        End If

        ' Copies the current interest-method radio buttons into fields.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' The document date can be edited only in initial mode.
        If gbInitial_Mode = False Then
            DateTimePickerDocDate.Enabled = False
        Else
            DateTimePickerDocDate.Enabled = True
        End If

    End Sub

    Private Sub DataGridViewAmortization_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
        ' Recolors the grid's column headers to show which grid has focus.
        ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub

    Private Sub DataGridViewAmortization_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewAmortization)
    End Sub

    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewCoMaker)
    End Sub

    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub
End Class
