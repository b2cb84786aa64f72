' Manages a loan application's co-makers, loan search and reload, loan-type changes and grid
' header colours. Searching picks a loan in a selection dialog, stores its loan and client IDs,
' then RefreshLoan reloads every dataset. During the reload the loaded_data flag is cleared, so
' change handlers such as the loan-type one return early. Co-maker rows are built from the
' account-register dialog's return values and added to the bound table, while deletes are written
' at once through the adapter. A posted loan disables the editing buttons.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called by RefreshLoan for posted loans; of these buttons, only Search stays usable.
    ''' </summary>
    Private Sub TableLayout_Disable()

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
            ' Adding needs admin status or AddRight; otherwise it returns without any message.
            If gbAdminStatus = True Or AddRight = True Then
            Else
                Exit Sub
            End If

            ' A Loan_ID of zero or less means the loan has no saved key yet, so the new row would
            ' have no idloan to point to.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' The row is only added to the in-memory table here; this method calls no adapter
                ' update. Amount starts at 0 for the user to enter.
                Dim rowView As DataRow = myDataSetComaker.Tables(0).NewRow()
                rowView!idloan = Loan_ID
                rowView!doc_num = fSelectAccountRegister.doc_num_return
                rowView!idaccount_register = fSelectAccountRegister.idaccount_register_return
                rowView!idclient = fSelectAccountRegister.idclient_return
                rowView!client_code = fSelectAccountRegister.client_code_return
                rowView!account_name = fSelectAccountRegister.client_name_return
                rowView!idgl4 = fSelectAccountRegister.Idgl4_return
                rowView!gl4_name = fSelectAccountRegister.gl4_name_return
                rowView!amount = 0

                myDataSetComaker.Tables(0).Rows.Add(rowView)
                ' MoveLast assumes the new row is last in the binding order, so CurrentRow below
                ' is that row and the cursor lands on its amount cell.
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


            ' Deleting needs admin status; AddRight alone is not enough, unlike adding.
            If gbAdminStatus = True Then
            Else
                Exit Sub
            End If
            ' DefaultButton2 makes No the default answer.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                ' RemoveCurrent marks the row deleted, EndEdit commits the edit, and Update then
                ' sends the delete to the database right away.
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
            ' This skips the reset while RefreshLoan fills the combo box, so loading a loan keeps
            ' its stored rates and schedule.
            If loaded_data = False Then
                Exit Sub
            End If
            Dim loantype As String = ""

            ' Appending "" turns a Nothing SelectedValue into an empty string.
            loantype = (ComboBoxLoanType.SelectedValue & "")
            FillData_LoanCharges(loantype)
            ' A new loan type zeroes both rates and drops any existing amortization schedule.
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0
            If Check_AmortizationExist() = True Then
                Remove_Amortization()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        If fSelectLoanAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            ' Both IDs must be set before RefreshLoan, which loads by Loan_ID.
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()
        End If
    End Sub

    Private Sub RefreshLoan()

        ' Clears the check and voucher state so values from the previous loan don't carry over
        ' when the new one has no transaction.
        loaded_data = False
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""
        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""

        ' FillDataLoan runs first; row 0 of myDataSetLoan is read further down, so that table must
        ' hold a row.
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

        ' A null idtran means no linked transaction, so the voucher fields keep the blanks set
        ' above.
        If Not IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idtran")) Then
            IDTran = myDataSetLoan.Tables(0).Rows(0).Item("idtran")
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If

        ' Records the loaded radio-button choices in the r_ fields.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' Set last, so handlers only react to user changes made after loading.
        loaded_data = True

    End Sub

    ''' <summary>
    ''' Both grids share the same header-colour helpers for gaining and losing focus.
    ''' </summary>
    Private Sub DataGridViewAmortization_GotFocus(sender As Object, e As EventArgs) Handles DataGridViewAmortization.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub

    Private Sub DataGridViewAmortization_LostFocus(sender As Object, e As EventArgs) Handles DataGridViewAmortization.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewAmortization)
    End Sub


    Private Sub DataGridViewCoMaker_GotFocus(sender As Object, e As EventArgs) Handles DataGridViewCoMaker.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewCoMaker)
    End Sub

    Private Sub DataGridViewCoMaker_LostFocus(sender As Object, e As EventArgs) Handles DataGridViewCoMaker.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub

End Class
