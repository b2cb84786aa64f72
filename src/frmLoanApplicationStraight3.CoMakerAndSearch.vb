' Manages the co-maker grid and the loan search on the loan application form. A co-maker is added
' by picking an account-register entry and is deleted from the grid. Changing the loan type
' reloads its charges, and picking a loan reloads the whole form. Co-maker rows live in a shared
' dataset, are shown through a binding source and are written back through an adapter. Adding only
' appends the row in memory, while deleting writes to the database at once.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form


    Private Sub AddNewRecord_Comaker()
        Try
            ' Administrators skip the AddRight check; everyone else needs it to add a co-maker.
            If Not gbAdminStatus Then
                If AddRight = False Then Exit Sub
            End If

            ' The new row's idloan comes from Loan_ID, so a loan not yet saved (id 0 or below)
            ' cannot get co-makers.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If (fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim newRow As DataRow = myDataSetComaker.Tables(0).NewRow()
                newRow.Item("idloan") = Loan_ID
                newRow.Item("doc_num") = fSelectAccountRegister.doc_num_return
                newRow.Item("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                newRow.Item("idclient") = fSelectAccountRegister.idclient_return
                newRow.Item("client_code") = fSelectAccountRegister.client_code_return
                newRow.Item("account_name") = fSelectAccountRegister.client_name_return
                newRow.Item("idgl4") = fSelectAccountRegister.Idgl4_return
                newRow.Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' The amount starts at zero and the cursor is moved to that cell below so the user
                ' can enter it.
                newRow.Item("amount") = 0
                ' The row is only added to the in-memory table; no adapter Update is called here,
                ' unlike the delete handler.
                myDataSetComaker.Tables(0).Rows.Add(newRow)
                ' Moving to the last row makes the new row current, so CurrentRow below points at
                ' it when the amount cell is selected.
                myBindingSourceComaker.MoveLast()

                Me.DataGridViewCoMaker.Focus()
                Me.DataGridViewCoMaker.CurrentCell = Me.DataGridViewCoMaker.Item("amount", Me.DataGridViewCoMaker.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only administrators may delete; AddRight is not enough here.
            If Not gbAdminStatus Then Exit Sub

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            Select Case MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
                Case MsgBoxResult.Yes
                    myBindingSourceComaker.RemoveCurrent()
                    myBindingSourceComaker.EndEdit()
                    ' The removal is sent to the database straight away through the adapter.
                    myAdapterComaker.Update(myDataSetComaker.Tables(0))
                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' Ignores selection changes raised before loaded_data is set.
            If Not loaded_data Then Exit Sub

            Dim s As String = ""
            ' Appending an empty string turns a Nothing SelectedValue into an empty string.
            s = ComboBoxLoanType.SelectedValue & ""
            FillData_LoanCharges(s)

            ' Both rates go back to zero whenever a new loan type's charges are loaded.
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        If (fSelectLoanAll.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Loan_ID must be set before RefreshLoan, which passes it to FillData_TranDet.
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return

            RefreshLoan()
        End If

    End Sub

    Private Sub RefreshLoan()
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()

        FillData_TranDet(Loan_ID)

        ' This runs after the fills so the charges combo already shows the loaded loan's value.
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

        Format_TextBox()

        ' A posted loan has its layout disabled; an unposted one is editable.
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

        ' Totals are recomputed last, after every grid has been refilled.
        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()
        ' The document date can be edited only in initial mode.
        If Not gbInitial_Mode Then
            DateTimePickerDocDate.Enabled = False
        Else
            DateTimePickerDocDate.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The header colour changes on focus to show which grid is active.
    ''' </summary>
    Private Sub DataGridViewAmortization_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
        ModuleDatagridview.ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub

    Private Sub DataGridViewAmortization_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.LostFocus
        ModuleDatagridview.ColumnHeaderColor_LostFocus(DataGridViewAmortization)
    End Sub

    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus
        ModuleDatagridview.ColumnHeaderColor_GotFocus(DataGridViewCoMaker)
    End Sub

    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus
        ModuleDatagridview.ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub
End Class
