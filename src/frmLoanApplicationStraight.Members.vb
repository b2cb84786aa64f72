' Runs a straight loan application screen: it validates input, builds the net proceeds and
' amortization of a loan, and keeps both in in-memory DataSets that are bound to grids and saved
' through MySQL data adapters. Most editing handlers check the same things first: admin status or
' AddRight, whether the loan is posted, and, where rows are tied to the loan, a saved Loan_ID. Net
' Proceeds lines in myDataSetTranDet are built by ComputeNetProceed from the open loan_charges
' rows of the loan's charges type, changed by the grid and buttons, and summed by RefreshTotals.
' RefreshLoan reloads every data set for the Loan_ID and Client_ID chosen in the search dialog,
' then sets the enabled state, colours and totals. The fields interest_type, terms_type and
' days_divisor are shared with the rest of the class and drive the interest and charge arithmetic.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplicationStraight


    Private Sub ButtonCalculateAmort_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' A Loan_ID of zero or less means the application has not been saved yet, so there is no
        ' loan id to tie schedule rows to.
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A posted loan keeps its schedule, so the handler stops without a message.
        If CheckBoxPosted.Checked Then Exit Sub
        ' IsNumeric runs before CDbl so that text which is not a number shows the message instead
        ' of throwing. OrElse skips the conversion when that check already failed, and zero or
        ' negative amounts are refused.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The number of payments is checked, but the message asks for terms and mode of payment,
        ' so focus goes to the terms box where the user enters them.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' Order matters: the schedule is calculated first, then the grid's table is filled again,
        ' and the totals are summed from that refilled table, so they match what the grid shows.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCompute.Click: as in frmLoanApplication_ZALVATIA
    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ' All checks and the building of the lines happen inside ComputeNetProceed; the button
        ' only starts it.
        ComputeNetProceed()
    End Sub


    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Two cases leave nothing to delete: the table does not exist yet because no loan has
            ' been loaded, or the table is empty. Either way the handler exits before asking the
            ' user.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Delete only marks rows. A row already marked would throw if deleted again, so it is
            ' skipped. The single Update that follows sends all the deletes to the database.
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            ' Once Update succeeds, the deleted rows are accepted and drop out of the table.
            ' RefreshTotals also skips any row still marked Deleted, so the totals fall to 0.00.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            ' A failure while deleting or updating shows the exception text, and the handler goes
            ' no further.
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteItem.Click: as in frmLoanApplication_ZALVATIA
    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click

        Try
            If gbAdminStatus = False And AddRight = False Then
                Return
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' An empty list has no current row to remove, so the confirmation is not shown.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent deletes the row under the grid's current position. EndEdit commits
                ' any pending edit before Update writes the delete.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonOutstandingLoan_Click(sender As Object, e As EventArgs) Handles ButtonOutstandingLoan.Click
        ' Pays a released loan of the client out of these proceeds: the principal it still owes is
        ' credited to that loan on the Net Proceeds tab.
        Try
            ' Same gate as the other editing buttons: either admin status or AddRight is enough.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The dialog receives the client of this loan before it is shown, and its return
            ' properties are read only when it closes with OK.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The returned principal is rounded to cents. If it cannot be converted, CDbl
                ' throws and the Catch shows the message without adding a row.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                ' The row belongs to this loan (idloan) but points through idloan_previous at the
                ' loan being paid off. ComputeNetProceed's one-time check looks for
                ' idloan_previous equal to this loan, so such a row does not stop it from running.
                row("idloan") = Loan_ID
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                ' The same amount goes to credit and credit2. RefreshTotals subtracts credit, so
                ' with a 10000.00 debit and an outstanding principal of 2500.456 (rounded to
                ' 2500.46), net proceeds become 7499.54.
                row("debit") = 0
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                ' The new line is written to the database at once, not on a later save.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonPrintLoan.Click: as in frmLoanApplicationStraight_CMDM
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' The empty Then branch lets the method continue only for an admin or a user with
        ' AddRight; everyone else leaves through the Else.
        If gbAdminStatus = True Or AddRight = True Then
        Else
            Exit Sub
        End If

        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        ' The document date given to the print dialog comes from GetServerDate rather than from
        ' the date picker.
        fPrintingLoanApplication.doc_date_pass = GetServerDate()

        Dim pForms As New ModuleStructures.PRINTING_PARAMETERS
        ' Printing settings are looked up under the name "LOAN APPLICATION"; the font size and
        ' font style are passed on to the print dialog.
        pForms = GetPrintingParameters("LOAN APPLICATION")

        fPrintingLoanApplication.printing_font_size_pass = pForms.printing_font_size
        fPrintingLoanApplication.printing_font_style_pass = pForms.printing_font

        ' A font size equal to its type's default (Nothing) is treated as printing not set up, so
        ' the dialog is not opened.
        If pForms.printing_font_size <> Nothing Then
            fPrintingLoanApplication.ShowDialog()
        Else
            MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Text)
        End If

    End Sub

    ' ButtonSearch.Click: as in frmLoanApplicationStraight3
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        ' Only an OK result replaces both ids; cancelling leaves the current loan on screen
        ' untouched.
        If (fSelectLoanAll.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return

            ' RefreshLoan reloads every tab for the ids that were just set, so those ids must be
            ' assigned before this call.
            RefreshLoan()
        End If

    End Sub


    Private Sub ComboBoxChargesType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChargesType1.SelectedIndexChanged
        ' A charge type the user picks brings its interest rate, terms and service rate; while the
        ' list is being bound (not focused) the loading code calls Enter_InterestRate itself.
        If Not ComboBoxChargesType1.Focused Then Exit Sub
        ' While the list is being bound, SelectedValue can be Nothing or the whole DataRowView
        ' instead of the id. Passing either to Enter_InterestRate would give a wrong key, so both
        ' are ignored.
        If ComboBoxChargesType1.SelectedValue Is Nothing OrElse TypeOf ComboBoxChargesType1.SelectedValue Is DataRowView Then Exit Sub
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue.ToString)
    End Sub

    ' ComboBoxLoanType.SelectedIndexChanged: as in frmLoanApplicationStraight3
    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' loaded_data stays false while the form fills its controls, so binding changes during
            ' loading do not reload the charges list or clear the rates.
            If Not loaded_data Then Exit Sub

            Dim s As String = ""
            ' Appending "" turns a Nothing SelectedValue into an empty string rather than failing.
            s = ComboBoxLoanType.SelectedValue & ""
            FillData_LoanCharges(s)

            ' Rates from the previous loan type no longer apply, so both rates are reset to 0
            ' until a charge type is chosen again.
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' DataGridViewAmortization.GotFocus: as in frmLoanApplicationStraight3
    Private Sub DataGridViewAmortization_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
        ' The grid's header colour follows its focus. The LostFocus handler below restores it
        ' through the same module.
        ModuleDatagridview.ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub

    ' DataGridViewAmortization.LostFocus: as in frmLoanApplicationStraight3
    Private Sub DataGridViewAmortization_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.LostFocus
        ModuleDatagridview.ColumnHeaderColor_LostFocus(DataGridViewAmortization)
    End Sub

    ' DataGridViewCoMaker.GotFocus: as in frmLoanApplicationStraight3
    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus
        ' Same header colouring for the co-maker grid.
        ModuleDatagridview.ColumnHeaderColor_GotFocus(DataGridViewCoMaker)
    End Sub

    ' DataGridViewCoMaker.LostFocus: as in frmLoanApplicationStraight3
    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus
        ModuleDatagridview.ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub

    ' RadioButtonDiminishing.CheckedChanged: as in frmLoanApplicationStraight_CMDM
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        ' The radio buttons are kept exclusive by hand. Diminishing allows the Declining choice,
        ' which CalculateAmortization reads. Clearing Diminishing falls back to add-on straight
        ' interest with Declining cleared and disabled, and that add-on setting makes
        ' ComputePrincipalAmount add the interest.
        If Me.RadioButtonDiminishing.Checked = True Then
            Me.RadioButtonAddOn1.Checked = False
            Me.RadioButtonDeductedInAdvance1.Checked = False
            Me.CheckBoxDeclining.Checked = False
            Me.CheckBoxDeclining.Enabled = True
            Me.RadioButtonStraight.Checked = False
        Else
            Me.RadioButtonAddOn1.Checked = True
            Me.RadioButtonDeductedInAdvance1.Checked = False
            Me.RadioButtonStraight.Checked = True
            Me.CheckBoxDeclining.Checked = False
            Me.CheckBoxDeclining.Enabled = False
        End If
    End Sub


    Private Sub TextBoxInterestForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A decimal point is allowed only while the box holds none. Setting Handled swallows every
        ' other key, such as letters or a minus sign.
        If e.KeyChar = "."c AndAlso Not TextBoxInterestForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxPaySlipdeduction_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPaySlipdeduction.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not TextBoxPaySlipdeduction.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxPaySlipdeduction_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxPaySlipdeduction.Validating
        ' An amount: empty means zero, anything else must be a number; shown with 2 decimals.
        If Trim(TextBoxPaySlipdeduction.Text) = "" Then TextBoxPaySlipdeduction.Text = "0"
        ' e.Cancel keeps focus in the box until the text is a number. An empty box was already
        ' turned into "0" just above.
        If Not IsNumeric(TextBoxPaySlipdeduction.Text) Then
            MsgBox("Please enter a number.", MsgBoxStyle.Information, Me.Text)
            e.Cancel = True
            Exit Sub
        End If
        ' The three TriState arguments ask for a leading zero, parentheses for negatives and the
        ' regional default for digit grouping. For example, .5 becomes "0.50"; 12345.6 becomes
        ' "12,345.60" where grouping is on, and that text still passes IsNumeric on the next
        ' validation.
        TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub


    Private Sub TextBoxPrincipalForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPrincipalForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' Same key filter as the other amount boxes, applied to the principal forward amount.
        If e.KeyChar = "."c AndAlso Not TextBoxPrincipalForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxSalary_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxSalary.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' Same key filter, applied to the salary amount.
        If e.KeyChar = "."c AndAlso Not TextBoxSalary.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxSalary_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxSalary.Validating
        ' An amount: empty means zero, anything else must be a number; shown with 2 decimals.
        If Trim(TextBoxSalary.Text) = "" Then TextBoxSalary.Text = "0"
        ' As with the payslip deduction, a value that is not a number blocks leaving the box, and
        ' a blank box counts as zero.
        If Not IsNumeric(TextBoxSalary.Text) Then
            MsgBox("Please enter a number.", MsgBoxStyle.Information, Me.Text)
            e.Cancel = True
            Exit Sub
        End If
        TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    ' ToolStripButtonDelete.Click: as in frmLoanApplicationStraight3
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Unlike the other delete buttons, AddRight is not enough here: only an admin may
            ' remove a co-maker.
            If Not gbAdminStatus Then Exit Sub

            Select Case MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
                Case MsgBoxResult.Yes
                    ' Removes the co-maker row under the grid's current position and writes the
                    ' delete at once, before the success message.
                    myBindingSourceComaker.RemoveCurrent()
                    myBindingSourceComaker.EndEdit()
                    myAdapterComaker.Update(myDataSetComaker.Tables(0))
                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        ' An amount typed on a Net Proceeds line is saved at once and the totals shown again.
        Try
            ' Lines of a posted loan are not saved from the grid.
            If CheckBoxPosted.Checked Then Exit Sub
            Dim col As String = dgvTranDet.Columns(e.ColumnIndex).Name
            ' Only the debit and credit columns trigger a save; edits to other columns wait for a
            ' later Update.
            If col <> "debit" And col <> "credit" Then Exit Sub
            ' A cleared cell is set to 0, so the database gets a number and RefreshTotals does not
            ' have to skip it.
            If IsDBNull(dgvTranDet.Rows(e.RowIndex).Cells(col).Value) OrElse dgvTranDet.Rows(e.RowIndex).Cells(col).Value Is Nothing Then
                dgvTranDet.Rows(e.RowIndex).Cells(col).Value = 0
            End If
            myBindingSourceTranDet.EndEdit()
            ' EndEdit first pushes the grid's value into the DataRow; without it, Update would
            ' send the old value.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' RefreshLoan: as in frmLoanApplicationStraight3 (frmLoanApplicationStraight3.CoMakerAndSearch.vb)
    Private Sub RefreshLoan()
        ' The loan is loaded first because later steps read its controls: the charges type combo,
        ' the Posted and Closed boxes and the amount and rate text boxes.
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()

        FillData_TranDet(Loan_ID)

        ' Setting the combo's value during loading is ignored by its change handler because the
        ' combo is not focused, so the rates are applied here directly.
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

        Format_TextBox()

        ' A posted loan has its layout disabled so its data cannot be changed; an unposted one is
        ' enabled again.
        If CheckBoxPosted.Checked Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()

        End If

        ' Closed loans show the box in red and posted loans in green, so the state can be seen at
        ' a glance.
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

        ' Totals come after all the fills, so they sum the freshly loaded tables.
        RefreshTotals()
        RefreshTotals_Amortization()
        ' The bank-wide payment is worked out from the text boxes the loan fill has just set.
        CalculateBankWide()
        ' The document date can only be changed while gbInitial_Mode is on.
        If Not gbInitial_Mode Then
            DateTimePickerDocDate.Enabled = False
        Else
            DateTimePickerDocDate.Enabled = True
        End If
    End Sub

    ' FillData_TranDet: as in frmLoanApplication_ZALVATIA (frmLoanApplication_ZALVATIA.NetProceeds.vb)
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Clearing the tables makes Fill create a fresh "trandet" table as Tables(0), instead
            ' of merging rows into the old loan's table.
            myDataSetTranDet.Tables.Clear()
            ' The adapter's select command must already hold an @idloan parameter; only its value
            ' is set here.
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            ' The grid is bound through the binding source, so RemoveCurrent, MoveLast and EndEdit
            ' elsewhere act on this table.
            dgvTranDet.DataSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Shows the totals of the schedule on the Amortization tab: principal, interest, service fee
    ''' and amount of all rows (the opening row, pay_order 0, carries zeros).
    ''' </summary>
    Private Sub RefreshTotals_Amortization()
        ' With no table loaded, all four totals show 0.00.
        Dim Total_Principal As Double = 0
        Dim Total_Interest As Double = 0
        Dim Total_Service As Double = 0
        Dim Total_Amort As Double = 0
        If myDataSetAmortization.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetAmortization.Tables(0).Rows
                ' Rows marked Deleted still sit in the collection until accepted, so they are
                ' skipped. Reading their values would throw.
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Each column is checked before use; a missing column or a DBNull value adds
                ' nothing to its total.
                If row.Table.Columns.Contains("principal") AndAlso Not IsDBNull(row("principal")) Then Total_Principal += CDbl(row("principal"))
                If row.Table.Columns.Contains("interest") AndAlso Not IsDBNull(row("interest")) Then Total_Interest += CDbl(row("interest"))
                If row.Table.Columns.Contains("service") AndAlso Not IsDBNull(row("service")) Then Total_Service += CDbl(row("service"))
                If row.Table.Columns.Contains("amount") AndAlso Not IsDBNull(row("amount")) Then Total_Amort += CDbl(row("amount"))
            Next
        End If
        TextBoxTotalPrincipal.Text = FormatNumber(Math.Round(Total_Principal, 2), 2)
        TextBoxTotalInterest.Text = FormatNumber(Math.Round(Total_Interest, 2), 2)
        TextBoxTotalService.Text = FormatNumber(Math.Round(Total_Service, 2), 2)
        TextBoxTotalAmort.Text = FormatNumber(Math.Round(Total_Amort, 2), 2)
    End Sub


    ''' <summary>
    ''' Totals of the Net Proceeds lines: debit (the principal and debit charges) less credit (the
    ''' charges taken from the loan) is the net proceeds released to the client.
    ''' </summary>
    Private Sub RefreshTotals()
        ' Example: a debit of 10000.00 with credits of 150.00 and 2500.46 gives net proceeds of
        ' 7349.54.
        Dim Total_Debit As Double = 0
        Dim Total_Credit As Double = 0
        If myDataSetTranDet.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                ' DBNull debits or credits count as zero. Rows marked Deleted are skipped above
                ' because their values cannot be read.
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        ' Each total is rounded before the subtraction, so the net shown always equals the two
        ' displayed totals subtracted.
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
    End Sub


    ''' <summary>
    ''' Builds the schedule the loan asks for: straight (add-on or deducted interest), or
    ''' diminishing, where the Declining box picks the declining-balance schedule.
    ''' </summary>
    Private Sub CalculateAmortization()
        ' Diminishing goes to the declining routine; every other choice, add-on or deducted in
        ' advance, goes to the straight routine.
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight()
        End If
    End Sub


    ''' <summary>
    ''' Add-on interest of the whole loan: amount x rate x term. The rate is per year when the loan
    ''' type's interest is "YEAR" (MONTH terms count as months / 12 of a year, DAY terms over a
    ''' 360-day year, as in the amortization routines), else per term unit.
    ''' </summary>
    Private Function Compute_TotalInterest() As Double
        ' Any text box that is not a number leaves its factor at 0, so the interest comes out as
        ' 0.
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' Worked example: loan 10000, rate 2, 6 MONTH terms. When interest_type is "YEAR", 10000 x
        ' 0.02 x 0.5 = 100.00. With any other interest_type, 10000 x 0.02 x 6 = 1200.00. A YEAR
        ' term with a YEAR rate is not scaled.
        If interest_type = "YEAR" Then
            Select Case terms_type
                Case "MONTH"
                    terms = terms / 12
                Case "DAY"
                    terms = terms / 360
            End Select
        End If
        Return Math.Round(loan * rate * terms, 2)
    End Function

    ' AddNewRecord_Comaker: as in frmLoanApplicationStraight3 (frmLoanApplicationStraight3.CoMakerAndSearch.vb)
    Private Sub AddNewRecord_Comaker()
        Try
            ' The nested If amounts to the same gate as elsewhere: an admin, or a user with
            ' AddRight.
            If Not gbAdminStatus Then
                If AddRight = False Then Exit Sub
            End If

            ' Co-maker rows carry idloan, so the loan must be saved first.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            ' Each field of the new row comes from the register entry chosen in the dialog;
            ' cancelling adds nothing.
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
                ' The amount starts at 0. The row is only added to the table here; this method
                ' does not write it to the database.
                newRow.Item("amount") = 0
                myDataSetComaker.Tables(0).Rows.Add(newRow)
                ' MoveLast makes the new row current, so CurrentRow on the next lines is that row
                ' and the cursor lands in its amount cell.
                myBindingSourceComaker.MoveLast()

                Me.DataGridViewCoMaker.Focus()
                Me.DataGridViewCoMaker.CurrentCell = Me.DataGridViewCoMaker.Item("amount", Me.DataGridViewCoMaker.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The bank-wide (diminishing balance) amortization shown beside the loan: the level payment
    ''' that pays off the loan at the periodic rate over the number of payments.
    ''' </summary>
    Private Sub CalculateBankWide()
        ' Text boxes that are not numbers leave their value at 0, and any exception shows 0.00
        ' rather than a message.
        Try
            Dim loan As Double = 0
            Dim rate As Double = 0
            Dim n As Double = 0
            If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            ' Only a yearly rate on MONTH terms is divided by 12. Every other combination uses the
            ' rate as it stands for each payment.
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            ' With no payments there is nothing to divide, so the payment stays 0. A zero rate
            ' divides the loan evenly, for example 12000 / 12 = 1000.00.
            If n > 0 Then
                If rate = 0 Then
                    payment = loan / n
                Else
                    ' Pmt gets the loan as a negative present value, so the payment comes back
                    ' positive. Example: 12000 at 12% YEAR on MONTH terms with 12 payments gives a
                    ' rate of 0.01 and a payment of 1066.19.
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

    ' ComputeNetProceed: as in frmLoanApplicationStraight_CMDM (frmLoanApplicationStraight_CMDM.NetProceeds.vb)
    Private Sub ComputeNetProceed()
        Dim sIDLoanChargesType As String


        ' The table, adapter and command used for the charges query are created up front so the
        ' Finally block can dispose them on every exit path.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            'If Only Loan Appraisal Rights then Return
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' If Loan is Already Posted then cannot add record
            If CheckBoxPosted.Checked = True Then Exit Sub

            Dim GLInfo As GL_INFO
            Dim IDGLInterest As String
            Dim IDGLService As String

            ' Nothing is computed for an unsaved loan. The Select on idloan_previous needs
            ' Tables(0) to have been filled for this loan.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                ' The wait cursor is set, and DoEvents lets it repaint before the database work
                ' starts; Finally restores the default cursor.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim dPrincipalAmount As Double = 0
                ' Worked out before any row is built; for add-on interest it is the loan amount
                ' plus that interest.
                dPrincipalAmount = ComputePrincipalAmount()

                Dim drLoan As DataRow = Nothing
                drLoan = myDataSetTranDet.Tables(0).NewRow

                'INSERT Principal Amount of Loan into Debit side of record
                drLoan = myDataSetTranDet.Tables(0).NewRow
                ' This principal row gets idloan_previous = Loan_ID, which is what the one-time
                ' check above looks for. Once it is saved, running the computation again exits at
                ' that check.
                With drLoan
                    .Item("idloan") = Loan_ID
                    .Item("idloan_previous") = Loan_ID
                    ' Header values come from the first row of myDataSetLoan, so the loan must
                    ' have been loaded by FillDataLoan.
                    .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                    .Item("doc_num_ar") = Nothing
                    .Item("idgl4") = myDataSetLoan.Tables(0).Rows(0).Item("idgl4")
                    .Item("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                    .Item("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                    .Item("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                    .Item("gl4_code") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_code")
                    .Item("gl4_name") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_name")

                    ' The principal sits on the debit side, so RefreshTotals starts the net
                    ' proceeds from it.
                    .Item("debit") = dPrincipalAmount
                    .Item("debit2") = dPrincipalAmount
                    .Item("credit") = 0
                    .Item("credit2") = 0

                    ' The row is only added in memory here; a later Update, inside the loop or
                    ' after it, writes it to the database.
                    myDataSetTranDet.Tables(0).Rows.Add(drLoan)
                End With


                GLInfo = New GL_INFO
                ' The loan's GL gives the interest and service GL codes. Charges posted to either
                ' of those GLs are treated as part of this loan below.
                GLInfo = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0).Item("idgl4"))
                IDGLInterest = GLInfo.interest_code
                IDGLService = GLInfo.service_code


                sIDLoanChargesType = myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type")

                With cmd
                    .Connection = myConn
                    ' Only charges that are not closed, belonging to the loan's charges type, are
                    ' read. The gl4 name comes through a LEFT JOIN, so charges whose GL is missing
                    ' are still listed.
                    .CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                    .Parameters.AddWithValue("@idloan_charges_type", sIDLoanChargesType)
                    dt.Clear()
                    da.SelectCommand = cmd
                    da.Fill(dt)
                End With

                With dt
                    ' With no charges found, only the principal row is saved, by the Update after
                    ' the loop.
                    If .Rows.Count > 0 Then
                        Dim dTerms As Decimal = 0
                        Dim dLoanAmount1 As Double = 0
                        ' Terms and loan amount come from the saved loan row, not from the text
                        ' boxes, so unsaved edits are not used here.
                        dTerms = myDataSetLoan.Tables(0).Rows(0).Item("terms")
                        dLoanAmount1 = myDataSetLoan.Tables(0).Rows(0).Item("loan_amount")
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            Dim dAmount As Double = 0
                            Dim dPercent As Decimal = 0
                            Dim bDebit As Boolean = False
                            Dim sIDGL4 As String = ""
                            Dim blnInterest As Boolean = False
                            Dim blnNetProceed As Boolean = False
                            Dim gl4_name As String = ""

                            bDebit = .Rows(i).Item("debit")
                            sIDGL4 = .Rows(i).Item("idgl4")
                            ' The LEFT JOIN gives DBNull when a charge's idgl4 has no gl4 row;
                            ' the name then stays empty.
                            If Not IsDBNull(.Rows(i).Item("gl4_name")) Then gl4_name = .Rows(i).Item("gl4_name")
                            ' The percent becomes a fraction rounded to 4 places: 1.5 becomes
                            ' 0.015, and 1.2345 becomes 0.0123.
                            dPercent = Math.Round(CDec(.Rows(i).Item("percent")) / 100, 4)

                            ' This first amount is a percentage of the loan or the flat amount.
                            ' The branches below may replace it with a term-factored amount.
                            If CBool(.Rows(i).Item("percentage")) Then
                                dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                            Else
                                dAmount = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                            End If
                            ' GLInfo now describes the charge's own GL. Its debit and account
                            ' flags choose between the two ways of building the line.
                            GLInfo = GetGLCodeName(sIDGL4)

                            ' interest_rate and net_proceed may be DBNull; both flags then stay
                            ' False.
                            If IsDBNull(.Rows(i).Item("interest_rate")) = False Then
                                blnInterest = .Rows(i).Item("interest_rate")
                            End If

                            If IsDBNull(.Rows(i).Item("net_proceed")) = False Then
                                blnNetProceed = .Rows(i).Item("net_proceed")
                            End If

                            ' days_divisor is reset for each charge, so a value from the previous
                            ' charge does not carry over.
                            days_divisor = 0
                            If IsDBNull(.Rows(i).Item("days_divisor")) = False Then
                                days_divisor = .Rows(i).Item("days_divisor")
                            End If

                            ' On a GL flagged debit, the line is built from the charge flags
                            ' below. Any other GL goes to the account register branch.
                            If CBool(GLInfo.debit) Then
                                Dim dr As DataRow = Nothing
                                dr = myDataSetTranDet.Tables(0).NewRow

                                'INSERT Service/Notarial/Misc Charges in Debit Side of Register if not existing and not Automatic Charge
                                dr = myDataSetTranDet.Tables(0).NewRow
                                With dr
                                    .Item("idloan") = Loan_ID
                                    .Item("doc_num_ar") = Nothing
                                    .Item("idgl4") = dt.Rows(i).Item("idgl4")
                                    .Item("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                    .Item("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                    .Item("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                    .Item("gl4_code") = GLInfo.gl4_code
                                    .Item("gl4_name") = GLInfo.gl4_name

                                    'Add Prev Loan ID if GL = Loan
                                    If IDGLInterest <> "" Or IDGLService <> "" Then
                                        ' A charge on the loan's interest or service GL is tied
                                        ' back to this loan through idloan_previous. A percentage
                                        ' charge is scaled by the term: 10000 x 0.02 with 6 MONTH
                                        ' terms gives 100.00.
                                        If sIDGL4 = IDGLInterest Or sIDGL4 = IDGLService Then
                                            .Item("idloan_previous") = Loan_ID
                                            .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                            'Compute Terms Fee Factored during Release
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 360, Double), 2)
                                                    Case "MONTH"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                    Case "YEAR"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                End Select
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        Else
                                            ' A charge on any other GL gets the same term scaling,
                                            ' but is not tied to the loan.
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 360, Double), 2)
                                                    Case "MONTH"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                    Case "YEAR"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                End Select
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    Else
                                        ' Without interest or service GLs on the loan, only
                                        ' charges flagged interest_rate are scaled by the term.
                                        If blnInterest = True Then
                                            'Compute Terms Fee Factored during Release
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        ' A zero or missing days_divisor takes the 360-day
                                                        ' year of the other DAY branches. Example: 10000 x
                                                        ' 0.015 x (90/360) = 37.50.
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / If(days_divisor > 0, days_divisor, 360), Double), 2)
                                                    Case "MONTH"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                    Case "YEAR"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                End Select
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        Else
                                            ' With interest_rate off, a percentage of the loan
                                            ' amount or the flat amount, without term factoring.
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    End If

                                    ' With net_proceed off, only debit2 or credit2 holds the
                                    ' amount. RefreshTotals sums debit and credit, so such a line
                                    ' is recorded but does not change the net proceeds.
                                    If CBool(dt.Rows(i).Item("debit")) Then
                                        If blnNetProceed = False Then
                                            .Item("debit") = 0
                                            .Item("credit") = 0
                                            .Item("debit2") = dAmount
                                            .Item("credit2") = 0
                                        Else
                                            .Item("debit") = dAmount
                                            .Item("credit") = 0

                                            .Item("debit2") = dAmount
                                            .Item("credit2") = 0
                                        End If
                                    Else
                                        If blnNetProceed = False Then
                                            .Item("debit") = 0
                                            .Item("credit") = 0
                                            .Item("debit2") = 0
                                            .Item("credit2") = dAmount
                                        Else
                                            .Item("debit") = 0
                                            .Item("credit") = dAmount
                                            .Item("debit2") = 0
                                            .Item("credit2") = dAmount
                                        End If
                                    End If

                                    ' Each charge line is saved as soon as it is added; the Update
                                    ' also writes the principal row if it has not been written
                                    ' yet.
                                    myDataSetTranDet.Tables(0).Rows.Add(dr)
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With
                            Else
                                Dim sAccountRegister As New ACCOUNT_REGISTER_ITEMS

                                ' Only a GL flagged account looks up the client's register entry
                                ' for that GL; otherwise sAccountRegister keeps its default
                                ' values.
                                If CBool(GLInfo.account) Then
                                    'Get Idaccount_register in account_register if existing
                                    sAccountRegister = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0).Item("idclient"), dt.Rows(i).Item("idgl4"))
                                End If


                                Dim dr1 As DataRow = Nothing
                                dr1 = myDataSetTranDet.Tables(0).NewRow
                                dr1 = myDataSetTranDet.Tables(0).NewRow
                                With dr1
                                    .Item("idloan") = Loan_ID
                                    ' A found register entry links the line through
                                    ' idaccount_register and doc_num_ar, and the amount stays the
                                    ' first percentage or flat value.
                                    If sAccountRegister.doc_num <> Nothing Then
                                        .Item("idaccount_register") = sAccountRegister.idaccount_register
                                        .Item("doc_num_ar") = sAccountRegister.doc_num
                                    Else
                                        If IDGLInterest <> "" Or IDGLService <> "" Then
                                            ' A charge on the interest GL is tied to the loan and
                                            ' scaled by the term, as in the debit branch.
                                            If sIDGL4 = IDGLInterest Then
                                                .Item("idloan_previous") = Loan_ID
                                                .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                                If CBool(dt.Rows(i).Item("percentage")) Then
                                                    Select Case terms_type
                                                        Case "DAY"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 360, Double), 2)
                                                        Case "MONTH"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                        Case "YEAR"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                    End Select
                                                Else
                                                    dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)

                                                End If
                                            ElseIf sIDGL4 = IDGLService Then
                                                .Item("idloan_previous") = Loan_ID
                                                .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                                If CBool(dt.Rows(i).Item("percentage")) Then
                                                    Select Case terms_type
                                                        Case "DAY"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                        Case "MONTH"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                        Case "YEAR"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                    End Select
                                                Else
                                                    dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                                End If
                                            Else
                                                If CBool(dt.Rows(i).Item("percentage")) Then
                                                    dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                Else
                                                    dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                                End If
                                            End If
                                        Else
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    End If

                                    'INSERT Record with Idaccount_register
                                    .Item("idgl4") = dt.Rows(i).Item("idgl4")
                                    .Item("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                    .Item("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                    .Item("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                    .Item("gl4_code") = GLInfo.gl4_code
                                    .Item("gl4_name") = GLInfo.gl4_name

                                    ' In this branch both the display and the second columns get
                                    ' the amount whatever net_proceed says, so every such line
                                    ' counts in the totals.
                                    If CBool(dt.Rows(i).Item("debit")) Then
                                        .Item("debit") = dAmount
                                        .Item("credit") = 0

                                        .Item("debit2") = dAmount
                                        .Item("credit2") = 0
                                    Else
                                        .Item("debit") = 0
                                        .Item("credit") = dAmount

                                        .Item("debit2") = 0
                                        .Item("credit2") = dAmount
                                    End If

                                    myDataSetTranDet.Tables(0).Rows.Add(dr1)
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With
                            End If
                        Next
                    End If
                End With

                ' This Update and EndEdit save anything still pending, such as the principal row
                ' when no charge lines were written. MoveLast then leaves the grid on the last
                ' line.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()

                RefreshTotals()
                ' RefreshLoan reloads all tabs from the database, including the lines just saved,
                ' and computes the totals again.
                RefreshLoan()

            End If

        Catch myException As Exception
            MsgBox(myException.Message)
        Finally
            ' Runs on every exit, including the early Exit Sub and errors, so the disposals and
            ' the cursor reset always happen.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The saved loan amount comes first. The text box is used only when no loan row is loaded
        ' or its amount is DBNull.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Example: 10000 add-on with 100.00 interest gives a principal of 10100.00. Diminishing
        ' loans never get the interest added, even if the add-on box is still checked.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        Return Math.Round(principal, 2)
    End Function

End Class
