' Manages the post-dated checks grid and the rate and amount boxes of the restructure loan form.
' New checks are copied from the amortization table, one per payment not yet covered. Each grid
' change, whether a bank choice or added checks, is saved at once through myAdapterPDC. When
' checks are added, the grid and totals are then reloaded. The text boxes reformat themselves
' while typing, except while the shared decimal_point flag is True; the fixed-amount KeyPress sets
' that flag from where the caret sits. Once CheckBoxPosted is checked, the check grid handlers
' refuse any change.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    '-------parameters
  
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With DataGridViewPDC
            Dim sum_amount As Double = 0.0
            Dim current_principal As Double = 0
            Dim current_interest As Double = 0
            Dim current_service_fee As Double = 0
            ' A DBNull cell counts as 0, and each part is rounded to 2 places before summing, so
            ' the check amount always equals what the row shows for its three parts. For example,
            ' principal 833.333, interest 100 and fee 15 give 948.33.
            current_principal = Math.Round(CDbl(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value)), 2)
            current_interest = Math.Round(CDbl(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value)), 2)
            current_service_fee = Math.Round(CDbl(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value)), 2)

            sum_amount = Math.Round(sum_amount + current_service_fee, 2)
            ' Only the edited row is recalculated; other rows keep their stored check_amount.
            .CurrentRow.Cells("check_amount").Value = current_principal + current_interest + current_service_fee
        End With
    End Sub

    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        ' Posted checks are read-only here, so no bank can be picked once the box is checked.
        If Me.CheckBoxPosted.Checked Then Exit Sub
        With Me.DataGridViewPDC.CurrentRow
            If .Cells("bankname").Selected = True Then
                If Me.fSelectBankPDC.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Lets the closing dialog repaint the grid before the row is changed and
                    ' saved.
                    System.Windows.Forms.Application.DoEvents()
                    With CType(Me.myBindingSourcePDC.Current, DataRowView).Row
                        ' Writes to the table row behind the binding's current item, so a sorted
                        ' grid still writes the selected row.
                        .Item("idbank") = Me.fSelectBankPDC.Idbank_return
                        .Item("bankname") = Me.fSelectBankPDC.bankname_return
                    End With
                    ' Validate and EndEdit commit any pending cell edit into the DataTable first;
                    ' without them Update would not see the new bank and nothing would reach the
                    ' database.
                    Me.Validate()
                    Me.myBindingSourcePDC.EndEdit()
                    Me.myAdapterPDC.Update(Me.myDataSetPDC.Tables(0))
                End If
            End If
        End With
    End Sub

    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With Me.DataGridViewPDC
                Dim tb As TextBox = CType(e.Control, TextBox)
                ' The grid reuses one editing TextBox for every cell. Removing the handler first
                ' keeps it from being attached twice, and stops it from staying on for columns
                ' that allow free text.
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress

                ' Only the service_fee and check_amount cells are limited to decimal keystrokes.
                If .CurrentRow.Cells("service_fee").Selected = True Or _
                    .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If Me.CheckBoxPosted.Checked Then Exit Sub
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                With Me.DataGridViewPDC.CurrentRow
                    ' Enter on the bank cell does the same bank selection and save as a
                    ' double-click.
                    If .Cells("bankname").Selected = True Then
                        If Me.fSelectBankPDC.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            System.Windows.Forms.Application.DoEvents()
                            With CType(Me.myBindingSourcePDC.Current, DataRowView).Row
                                .Item("idbank") = Me.fSelectBankPDC.Idbank_return
                                .Item("bankname") = Me.fSelectBankPDC.bankname_return
                            End With
                            Me.Validate()
                            Me.myBindingSourcePDC.EndEdit()
                            Me.myAdapterPDC.Update(Me.myDataSetPDC.Tables(0))
                        End If
                    End If
                End With
                ' Any Enter is swallowed, so the grid does not jump to the next row, whether or
                ' not the bank cell was selected.
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub ButtonAddCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddCheck.Click
        ' Without admin status or add rights the click is ignored silently, with no message.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        If Me.CheckBoxPosted.Checked Then Exit Sub
        ' Checks are copied from the amortization, so it must be calculated before any can be
        ' issued.
        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        If Me.TextBoxCheckNumberPDC.Text = "" Or _
        Me.TextBoxBankAccount.Text = "" Or _
        Me.TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' IsNumeric also rejects an empty box, so the later empty-text test is never the one that
        ' fails.
        If Not IsNumeric(Me.TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The check count is limited by the payments (row 0 of the amortization is the opening
        ' balance) not yet covered by checks.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < Me.myDataSetPDC.Tables(0).Rows.Count + CDbl(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A request for zero checks passes the count test above and is rejected here.
        If (CDbl(Me.TextBoxNumberCheckToIssue.Text) = 0 Or
            Me.TextBoxNumberCheckToIssue.Text = "") Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim pdc_number_of_rows As Integer
        Dim bank_account As String
        Dim check_number As Integer
        Dim idbank As String
        Dim number_check_issue, last_pdc_row As Integer
        Dim check_date As String
        Dim pay_no As String
        Dim principal, check_amount, interest As Double
        Dim newRow As DataRow
        Try
            If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.No Then Exit Sub

            pdc_number_of_rows = 0
            With Me.myDataSetPDC.Tables(0)
                ' The count of existing checks is also taken as the number of payments already
                ' covered. The next check therefore starts at the amortization row just after it,
                ' so checks must stay in payment order, one per payment.
                pdc_number_of_rows = .Rows.Count
            End With
            With Me.myDataSetAmortization.Tables(0)
                Dim current_row As Integer

                If .Rows.Count > 0 Then
                    bank_account = Trim(Me.TextBoxBankAccount.Text)
                    ' The starting check number is converted to an Integer and raised by one for
                    ' each check, so a start of 1001 with 3 checks gives 1001, 1002 and 1003.
                    check_number = Trim(Me.TextBoxCheckNumberPDC.Text)
                    idbank = Me.IDBankPDC
                    number_check_issue = 0
                    number_check_issue = CInt(CDbl(Me.TextBoxNumberCheckToIssue.Text))
                    last_pdc_row = 0
                    last_pdc_row = pdc_number_of_rows + number_check_issue
                    ' With 5 existing checks and 7 requested, amortization rows 6 to 12 are
                    ' copied, which are payments 6 to 12.
                    For current_row = pdc_number_of_rows + 1 To last_pdc_row Step 1
                        pay_no = "" : check_date = "" : principal = 0 : interest = 0 : check_amount = 0
                        pay_no = .Rows(current_row)("pay_order")
                        check_date = .Rows(current_row)("date_payment")
                        check_amount = CDbl(.Rows(current_row)("amount"))
                        principal = CDbl(.Rows(current_row)("principal"))
                        interest = CDbl(.Rows(current_row)("interest"))
                        With Me.myDataSetPDC.Tables(0)
                            newRow = .NewRow
                            newRow("pay_no") = pay_no
                            newRow("idbank") = idbank
                            newRow("bank_account") = bank_account
                            newRow("check_date") = check_date
                            newRow("check_number") = check_number
                            ' The check amount comes from the amortization amount, not from
                            ' principal plus interest. No service fee is added at issue.
                            newRow("check_amount") = check_amount
                            newRow("principal") = principal
                            newRow("interest") = interest
                            newRow("service_fee") = "0.00"
                            newRow("idloan") = Me.Loan_ID
                            .Rows.Add(newRow)
                        End With
                        check_number = check_number + 1
                    Next
                    Me.Validate()
                    Me.myBindingSourcePDC.EndEdit()
                    ' All new rows are saved in one Update, then FillData_PDC and RefreshTotals
                    ' reload the grid and the totals from the saved data.
                    Me.myAdapterPDC.Update(Me.myDataSetPDC.Tables(0))
                    Call FillData_PDC()
                    Call RefreshTotals()
                End If
            End With
        Catch ex As Exception
            ' The checks added before the failure are taken out again, unsaved.
            With Me.myDataSetPDC.Tables(0)
                ' Deleting an Added row removes it from the collection, so the loop runs backward
                ' to keep the remaining indexes valid. Rows from before this click are never
                ' touched.
                For i As Integer = .Rows.Count - 1 To pdc_number_of_rows Step -1
                    If .Rows(i).RowState = DataRowState.Added Then .Rows(i).Delete()
                Next
            End With
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxServiceFeeRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxServiceFeeRate.LostFocus
        ' Formats to 4 decimals with a leading zero, and negatives in parentheses, when the box
        ' loses focus.
        If IsNumeric(Me.TextBoxServiceFeeRate.Text) Then Me.TextBoxServiceFeeRate.Text = FormatNumber(CDbl(Me.TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True)
    End Sub

    Private Sub TextBoxServiceFeeRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxServiceFeeRate.TextChanged
        Try
            If Len(Me.TextBoxServiceFeeRate.Text) <= 0 Then Exit Sub
            ' While decimal_point is True the text is left alone, so digits typed after the point
            ' are not reformatted away.
            If decimal_point = True Then Exit Sub
            Dim decimal_points As Integer = 4
            Me.TextBoxServiceFeeRate.Text = FormatNumber(CDbl(Me.TextBoxServiceFeeRate.Text), decimal_points, TriState.True, TriState.True)
            ' Puts the caret just before the decimal point so further digits go into the whole
            ' part. For example, typing 5 gives "5.0000" (length 6), and the caret lands at 6 - 5
            ' = 1.
            Me.TextBoxServiceFeeRate.SelectionStart = Me.TextBoxServiceFeeRate.Text.Length - (decimal_points + 1)
            Me.TextBoxServiceFeeRate.SelectionLength = 0
        Catch ex As Exception
            ' A non-numeric entry makes CDbl throw; the message is shown and the text stays as
            ' typed.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxServiceFeeRate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxServiceFeeRate.Validating
        Try
            Dim principal_plus_interest As Double 'this is loan amount
            Dim servicefee As Double = 0
            ' The rate is a percentage of the loan amount. For example, a loan of 10,000.00 at
            ' 1.5000 gives 0.015 × 10,000 = 150.00 as the fixed fee.
            Dim current_servicefeerate As Double = (Me.TextBoxServiceFeeRate.Text / 100)
            principal_plus_interest = Me.TextBoxLoanAmount.Text
            servicefee = Math.Round(principal_plus_interest * current_servicefeerate, 2)
            Me.TextBoxServiceFeeFixAmt.Text = FormatNumber(servicefee, 2, TriState.True, TriState.True)
        Catch ex As Exception
            ' On bad input only a message is shown; e.Cancel is not set, so focus still leaves the
            ' box.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxLoanAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLoanAmount.LostFocus
        If IsNumeric(Me.TextBoxLoanAmount.Text) Then Me.TextBoxLoanAmount.Text = FormatNumber(CDbl(Me.TextBoxLoanAmount.Text), 2, TriState.True, TriState.True)
    End Sub

    Private Sub TextBoxLoanAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxLoanAmount.TextChanged
        Try
            If Len(Me.TextBoxLoanAmount.Text) <= 0 Then Exit Sub
            If decimal_point = True Then Exit Sub
            Dim decimal_points As Integer = 2
            Me.TextBoxLoanAmount.Text = FormatNumber(CDbl(Me.TextBoxLoanAmount.Text), decimal_points, TriState.True, TriState.True)
            Me.TextBoxLoanAmount.SelectionStart = Me.TextBoxLoanAmount.Text.Length - (decimal_points + 1)
            Me.TextBoxLoanAmount.SelectionLength = 0
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxLoanAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLoanAmount.Validating
        ' An empty loan amount keeps the focus in the box until something is entered.
        If Me.TextBoxLoanAmount.Text = "" Then e.Cancel = True : Exit Sub
    End Sub

    Private Sub TextBoxInterestRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxInterestRate.LostFocus
        If IsNumeric(Me.TextBoxInterestRate.Text) Then Me.TextBoxInterestRate.Text = FormatNumber(CDbl(Me.TextBoxInterestRate.Text), 4, TriState.True, TriState.True)
    End Sub

    Private Sub TextBoxInterestRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxInterestRate.TextChanged
        Try
            If Len(Me.TextBoxInterestRate.Text) <= 0 Then Exit Sub
            If decimal_point = True Then Exit Sub
            Dim decimal_points As Integer = 4
            Me.TextBoxInterestRate.Text = FormatNumber(CDbl(Me.TextBoxInterestRate.Text), decimal_points, TriState.True, TriState.True)
            Me.TextBoxInterestRate.SelectionStart = Me.TextBoxInterestRate.Text.Length - (decimal_points + 1)
            Me.TextBoxInterestRate.SelectionLength = 0
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxInterestRate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxInterestRate.Validating
        ' An empty interest rate keeps the focus in the box until something is entered.
        If Me.TextBoxInterestRate.Text = "" Then e.Cancel = True : Exit Sub
    End Sub

    Private Sub TextBoxServiceFeeFixAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeFixAmt.KeyPress
        Try
            ' Only digits, backspace (8) and the period (46) pass; setting KeyChar to Chr(0) drops
            ' any other key.
            If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then e.KeyChar = Chr(0)
            If Asc(e.KeyChar) = 46 Then
                Dim maxlength_l As Integer
                ' A second period is dropped. If the text already has a point and is longer than 2
                ' characters, its last 2 characters are selected, so the next digits overwrite the
                ' cents.
                If InStr(Me.TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = Chr(0)
                maxlength_l = 2
                If Me.TextBoxServiceFeeFixAmt.Text.Length > maxlength_l AndAlso InStr(Me.TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text) <> 0 Then
                    Me.TextBoxServiceFeeFixAmt.SelectionStart = Me.TextBoxServiceFeeFixAmt.Text.Length - maxlength_l
                    Me.TextBoxServiceFeeFixAmt.SelectionLength = maxlength_l
                End If
            End If

            ' InStr gives a 1-based index while SelectionStart is 0-based. The flag is False only
            ' when the caret is before the point: in "5.00" the caret at 1 gives False and at 2
            ' gives True. With no point InStr gives 0, so the flag becomes True and reformatting
            ' pauses.
            Dim intDeciPos As Integer = InStr(Me.TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text)
            Dim intCurPos As Integer = Me.TextBoxServiceFeeFixAmt.SelectionStart
            If intCurPos < intDeciPos Then
                Me.decimal_point = False
            Else
                Me.decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxServiceFeeFixAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.LostFocus
        If IsNumeric(Me.TextBoxServiceFeeFixAmt.Text) Then Me.TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(Me.TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True)
    End Sub

    Private Sub TextBoxServiceFeeFixAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.TextChanged
        Try
            If Len(Me.TextBoxServiceFeeFixAmt.Text) <= 0 Then Exit Sub
            ' Same reformatting as the other boxes, with 2 decimals; it obeys the flag set just
            ' above in KeyPress.
            If decimal_point = True Then Exit Sub
            Dim decimal_points As Integer = 2
            Me.TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(Me.TextBoxServiceFeeFixAmt.Text), decimal_points, TriState.True, TriState.True)
            Me.TextBoxServiceFeeFixAmt.SelectionStart = Me.TextBoxServiceFeeFixAmt.Text.Length - (decimal_points + 1)
            Me.TextBoxServiceFeeFixAmt.SelectionLength = 0
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxServiceFeeFixAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxServiceFeeFixAmt.Validating
        ' An empty fixed amount keeps the focus in the box until something is entered.
        If Me.TextBoxServiceFeeFixAmt.Text = "" Then e.Cancel = True : Exit Sub
    End Sub
End Class
