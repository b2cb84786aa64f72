' Manages the co-maker grid, loan lookup and reload, and grid header colouring for the loan
' restructure form. Searching picks a loan in a selection dialog, sets Loan_ID and Client_ID, and
' then RefreshLoan reloads every section and decides which editing controls are enabled.
' RefreshLoan clears loaded_data while it fills the form and sets it again at the end, so change
' handlers such as the loan type handler do nothing during a reload. Adding a co-maker needs a
' saved loan and appends a row that the user finishes by entering an amount.
Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applied to posted loans, this turns off client selection, co-maker navigation, save and
    ''' delete, but leaves search on so another loan can still be opened.
    ''' </summary>
    Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
    End Sub

    Private Sub ToolStripButtonAddComaker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub
    Private Sub AddNewRecord_Comaker()
        Try
            ' The method stops only when the user is neither an admin nor has AddRight; either one
            ' is enough to continue.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' Each co-maker row stores idloan, so a loan whose ID is zero or less cannot own one
            ' yet.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the dialog closes and before the new row is
                ' built.
                Application.DoEvents()
                Dim MyRow As DataRow
                MyRow = myDataSetComaker.Tables(0).NewRow
                MyRow.Item("idloan") = Loan_ID
                MyRow.Item("doc_num") = fSelectAccountRegister.doc_num_return
                MyRow.Item("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                MyRow.Item("idclient") = fSelectAccountRegister.idclient_return
                MyRow.Item("client_code") = fSelectAccountRegister.client_code_return
                MyRow.Item("account_name") = fSelectAccountRegister.client_name_return
                MyRow.Item("idgl4") = fSelectAccountRegister.Idgl4_return
                MyRow.Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' The amount starts at zero, and the row is added only to the in-memory table;
                ' this method does not call the adapter.
                MyRow.Item("amount") = 0
                myDataSetComaker.Tables(0).Rows.Add(MyRow)
                ' MoveLast makes the new row current, so CurrentRow below points at it and the
                ' cursor lands in its amount cell.
                myBindingSourceComaker.MoveLast()
                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("amount", DataGridViewCoMaker.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Delete is limited to admins, unlike add, which also accepts AddRight.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            Dim s As String = "Do you want to DELETE this item?"
            If MsgBox(s, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' EndEdit commits the removal, and Update then writes it to the database at once,
                ' together with any other pending changes in the table.
                myBindingSourceComaker.RemoveCurrent()
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' This skips the handler while RefreshLoan is loading, so the loaded loan's rates and
            ' amortization are not reset.
            If loaded_data = False Then
                Exit Sub
            End If
            Dim query As String = ""
            ' Appending an empty string turns a Nothing SelectedValue into "" rather than Nothing.
            query = ComboBoxLoanType.SelectedValue & ""
            FillData_LoanCharges(query)

            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0

            ' The existing schedule no longer matches the new loan type, so it is removed.
            If Check_AmortizationExist() = True Then
                Remove_Amortization()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectLoanAll.ShowDialog = DialogResult.OK Then
            Application.DoEvents()
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()
        End If
    End Sub

    Private Sub RefreshLoan()
        ' These values are reset so that, if the new loan has no idtran, the bank, check and CV
        ' fields from the previous loan do not carry over.
        loaded_data = False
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

        Format_TextBox()

        If CheckBoxPosted.Checked = True Then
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

        ' When the loaded loan row has an idtran, its CV document is looked up and shown, and the
        ' transaction details are filled.
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idtran")) = False Then
            IDTran = myDataSetLoan.Tables(0).Rows(0).Item("idtran")

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If

        ' This records the payment-method options as they were loaded from the loan.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' Change handlers work again only after every section has been filled.
        loaded_data = True
    End Sub

    ''' <summary>
    ''' The column header colour follows focus, so the grid being edited stands out.
    ''' </summary>
    Private Sub DataGridViewAmortization_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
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
