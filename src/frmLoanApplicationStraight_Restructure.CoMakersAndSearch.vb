' Handles the co-maker grid and loan lookup on the loan application form. Choosing a loan in the
' search dialog sets Loan_ID and Client_ID, and RefreshLoan then clears the check and voucher
' fields, reloads the loan, amortization, co-maker, transaction detail and PDC data, and sets
' button states from the posted flag. A new co-maker goes into the co-maker dataset only once a
' saved loan exists. Deleting removes the current row and writes the table back through the
' adapter at once.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight_Restructure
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
    ''' Leaves ButtonSearch enabled so another loan can still be opened, and leaves
    ''' ButtonStartingNumber and ButtonAdd in whatever state they already had.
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

        ' A user who is neither admin nor holds add rights leaves without any message.
        Try
            '-----------------------------
            '--check user current rights--
            '-----------------------------
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            '-----------------------------

            If Loan_ID <= 0 Then
                ' A Loan_ID of zero or less means the loan has no saved key yet, so a co-maker row
                ' would have no idloan to link to.
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                'add datarow
                Dim r As DataRow

                ' The row is only added to the in-memory table; nothing here calls the adapter, so
                ' it stays pending until an update runs.
                r = myDataSetComaker.Tables(0).NewRow

                r("idloan") = Loan_ID

                'from select account register
                r("doc_num") = fSelectAccountRegister.doc_num_return
                r("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                r("idclient") = fSelectAccountRegister.idclient_return
                r("client_code") = fSelectAccountRegister.client_code_return
                r("account_name") = fSelectAccountRegister.client_name_return
                r("idgl4") = fSelectAccountRegister.Idgl4_return
                r("gl4_name") = fSelectAccountRegister.gl4_name_return

                ' Amount starts at 0 and is left for the user to type into the cell focused below.
                r("amount") = 0

                myDataSetComaker.Tables(0).Rows.Add(r)

                ' Moving to the last row makes the new row current, so CurrentRow.Index below
                ' points at it.
                myBindingSourceComaker.MoveLast()

                'focus on amount
                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("amount", DataGridViewCoMaker.CurrentRow.Index)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            '-----------------------------
            '--check user current rights--
            '-----------------------------
            If Not (gbAdminStatus) Then
                Exit Sub
            End If
            '-----------------------------

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the row deleted, EndEdit commits any open edit, and Update
                ' then sends the deletion, along with any other pending changes in the table, to
                ' the database.
                myBindingSourceComaker.RemoveCurrent()
                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' Skips the handler until loaded_data is set, so bindings firing during form setup do
            ' not reload charges.
            If loaded_data Then
                Dim loan_type_id As String = ""
                ' Appending "" turns a Nothing SelectedValue into an empty string.
                loan_type_id = ComboBoxLoanType.SelectedValue & ""

                FillData_LoanCharges(loan_type_id)
                ' A loan type the user picks (the list focused) brings its first charges type's rates and
                ' their units; not the saved type RefreshLoan sets before the loan amount box is filled.
                If ComboBoxLoanType.Focused Then Enter_InterestRate(ComboBoxChargesType1.SelectedValue & "")


                ' Both rate boxes are set to 0 on every type change once loaded_data is set.
                Me.TextBoxInterestRate.Text = 0
                Me.TextBoxServiceFeeRate.Text = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectLoanAll.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' DoEvents lets the form repaint after the dialog closes, before the slower reload
            ' starts.
            Application.DoEvents()

            Me.Loan_ID = fSelectLoanAll.Idloan_return
            Me.Client_ID = fSelectLoanAll.Idclient_return

            RefreshLoan()

        End If
    End Sub

    Private Sub RefreshLoan()

        ' Clearing these first means a loan with no idtran keeps none of the previous loan's bank,
        ' check or voucher values.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""
        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""

        ' FillDataLoan must run before the Rows(0) read below; the other fills and Format_TextBox
        ' then work from the new loan and child data.
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()
        FillData_TranDet(Loan_ID)
        FillData_PDC()

        Format_TextBox()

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

        ' Reads the first loan row, so the loan query must have returned a row; a DBNull idtran
        ' leaves IDTran at 0 and the voucher box empty.
        If Not IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idtran")) Then
            IDTran = myDataSetLoan.Tables(0).Rows(0).Item("idtran")

            ' The voucher document id is looked up from the transaction id, and its display number
            ' from that id.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)

            FillData_Tran()

        End If
    End Sub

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
