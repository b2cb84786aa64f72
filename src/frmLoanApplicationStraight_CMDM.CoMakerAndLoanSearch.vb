' Manages the co-maker grid and the loan search on the straight loan application form. Picking a
' loan in the search dialog sets Loan_ID and Client_ID. RefreshLoan then reloads the loan,
' amortization, co-maker, transaction-detail and PDC data, locks the editing buttons when the loan
' is posted, and links any saved transaction with its voucher number. Co-makers come from an
' account picker and are added as rows of myDataSetComaker tied to Loan_ID, so the loan must
' already have a positive Loan_ID. Deletions go straight back to the database through
' myAdapterComaker.
Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form


    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
    End Sub
    ''' <summary>
    ''' Used for posted loans. Search stays enabled so the user can still open another loan, and
    ''' ButtonStartingNumber and ButtonAdd are left as they were.
    ''' </summary>
    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
    End Sub
    'co maker add
    Private Sub ToolStripButtonAddComaker_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub
    Private Sub AddNewRecord_Comaker()
        Try
            ' Non-admin users need AddRight to add a co-maker, while admins skip that check.
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            ' A co-maker row carries idloan, so a loan with no positive Loan_ID has nothing to
            ' attach it to.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                ' The row is only added to the bound table here, and this method does not call the
                ' adapter to write it to the database.
                Dim newRow As DataRow = myDataSetComaker.Tables(0).NewRow()
                newRow("idloan") = Loan_ID
                newRow("doc_num") = fSelectAccountRegister.doc_num_return
                newRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                newRow("idclient") = fSelectAccountRegister.idclient_return
                newRow("client_code") = fSelectAccountRegister.client_code_return
                newRow("account_name") = fSelectAccountRegister.client_name_return
                newRow("idgl4") = fSelectAccountRegister.Idgl4_return
                newRow("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' The amount starts at zero, and the focus steps below put the cursor on this cell
                ' so the user types the real amount.
                newRow("amount") = 0
                myDataSetComaker.Tables(0).Rows.Add(newRow)

                ' The new row was appended to the table, so moving the binding source to the last
                ' position selects it; CurrentRow then points at it for the amount cell.
                myBindingSourceComaker.MoveLast()
                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("amount", DataGridViewCoMaker.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only admins can delete, and other users return silently.
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + +MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The row is removed from the bound table, EndEdit commits the change, and Update
                ' sends the delete to the database in one step.
                myBindingSourceComaker.RemoveCurrent()
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxLoanType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' This keeps the handler from firing while the form is still loading its data.
            If Not loaded_data Then
                Exit Sub
            End If
            Dim strLoanTypeID As String = ""
            ' Appending an empty string turns a Nothing or DBNull selected value into "" instead
            ' of raising an error.
            strLoanTypeID = ComboBoxLoanType.SelectedValue & ""
            FillData_LoanCharges(strLoanTypeID)
            ' A loan type the user picks (the list focused) brings its first charges type's rates and
            ' their units; not the saved type RefreshLoan sets before the loan amount box is filled.
            If ComboBoxLoanType.Focused Then Enter_InterestRate(ComboBoxChargesType1.SelectedValue & "")
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectLoanAll.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            ' Both IDs must be set before RefreshLoan, because its fill methods load by the
            ' current loan.
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()
        End If
    End Sub
    Private Sub RefreshLoan()
        ' These are cleared first so a loan without a transaction does not keep the bank, check or
        ' voucher values of the loan shown before it.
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

        ' Posted loans get their editing controls disabled and unposted loans get them enabled
        ' again, since the form may be switching between the two.
        If CheckBoxPosted.Checked Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If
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

        ' Totals run after every fill so they sum the newly loaded rows.
        RefreshTotals()
        RefreshTotals_Amortization()

        CalculateBankWide()
        ' This relies on FillDataLoan leaving at least one loan row. A null idtran means no
        ' transaction is linked yet, so the voucher fields stay blank.
        If Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) Then
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If
    End Sub
    ''' <summary>
    ''' Header colors change with focus to show which grid is active.
    ''' </summary>
    Private Sub DataGridViewAmortization_GotFocus(sender As System.Object, e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub
    Private Sub DataGridViewAmortization_LostFocus(sender As System.Object, e As System.EventArgs) Handles DataGridViewAmortization.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewAmortization)
    End Sub
    Private Sub DataGridViewCoMaker_GotFocus(sender As System.Object, e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewCoMaker)
    End Sub
    Private Sub DataGridViewCoMaker_LostFocus(sender As System.Object, e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub
End Class
