' Formats the loan form's numeric text boxes and keeps the terms box to a two-decimal number while
' it is typed in. KeyPress filters keys and sets the form-level decimal_point flag from the caret
' position, and the TextChanged that follows a typed key reads that flag to decide whether to
' reformat. Validating the terms, or changing the payment mode, recomputes the number of payments
' and the fixed service fee from the terms, the mode and terms_type. Clicking the Posted check box
' posts or un-posts the saved loan, saving the check box states and restoring them if the save
' fails.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Amounts get 2 decimals, the payment count 0 and the rates 4, with grouping, so "1234.5"
    ''' becomes "1,234.50". CDbl accepts grouped text, so repeated calls keep the same value. Text
    ''' that CDbl cannot read raises an error, and every box after it is left unformatted.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            If TextBoxTotalLoanAmount.Text <> "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxTerms.Text <> "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxNumberPayment.Text <> "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxAmortization.Text <> "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipal.Text <> "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterest.Text <> "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFee.Text <> "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxSalary.Text <> "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPaySlipdeduction.Text <> "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipalForward.Text <> "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestForward.Text <> "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            ' Only digits, backspace (8) and the period (46) pass through. Setting KeyChar to
            ' Chr(0) makes the text box ignore the key.
            If Not (Char.IsNumber(e.KeyChar)) And Not (Asc(e.KeyChar) = 8) And Not (Asc(e.KeyChar) = 46) Then
                e.KeyChar = Chr(0)
            End If
            ' A second period is dropped. If the text already has a period and is longer than two
            ' characters, the last two characters are selected so the next digits overwrite the
            ' decimals. For example, "12.00" selects "00".
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If
                Dim max_after_decimal_point As Integer = 2
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 And TextBoxTerms.Text.Length > max_after_decimal_point Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - max_after_decimal_point
                    TextBoxTerms.SelectionLength = max_after_decimal_point
                End If
            End If
            ' InStr is 1-based and SelectionStart is 0-based. For "12.00", dec_pos is 3, so a
            ' caret at 0 to 2 (left of the period) sets decimal_point False and TextChanged
            ' reformats. A caret after the period sets it True. Text with no period gives dec_pos
            ' 0, so the flag is always True.
            Dim dec_pos As Integer = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            Dim pos As Integer = TextBoxTerms.SelectionStart
            If pos < dec_pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        ' Only numeric text is reformatted, so anything else is left for Validating to handle.
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            ' The whole part is being edited, so the text is reformatted and the caret is put just
            ' before the ".dd" suffix. For example, typing 5 at the start of "12.00" gives
            ' "512.00", and the caret lands at 3, before the period.
            If Len(TextBoxTerms.Text) > 0 AndAlso (Not decimal_point) Then
                Dim digit As Integer = 2
                TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), digit, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (digit + 1)
                TextBoxTerms.SelectionLength = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        ' Cancelling keeps the focus in an empty terms box until a value is entered.
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If
    End Sub

    ''' <summary>
    ''' The terms are read in the unit held in terms_type ("YEAR", "MONTH" or "DAY"). For example,
    ''' DAILY with 2 years gives 730 payments, and MONTHLY with 2 years gives 24. If a mode and unit
    ''' pair is not matched, the previous count stays. SEMI-ANNUAL and ANNUAL read months unless YEAR.
    ''' </summary>
    Private Sub Calculate_NumberPayment()

        ' Unmatched unit cases leave the old count in place. Month-based modes that check only for
        ' YEAR treat any other unit as months. For example, WEEKLY with 6 months gives 24
        ' payments. Math.Round rounds halves to even, so QUARTERLY with 7 months gives 2,
        ' SEMI-ANNUAL with 15 months gives 2 (2.5), and DAILY with 1.5 years gives 548 (547.5).
        ' LUMPSUM is always 1, whatever the terms.
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(TermsValue() * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    ' Months count as 30 days and the result is not rounded. For example, 1.5
                    ' months gives 45.
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TermsValue() * 30
                ElseIf terms_type = "DAY" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TermsValue()
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(TermsValue(), 0)
                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 24
                Else
                    TextBoxNumberPayment.Text = TermsValue() * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 52
                Else
                    TextBoxNumberPayment.Text = TermsValue() * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 4
                Else
                    TextBoxNumberPayment.Text = Math.Round(TermsValue() / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 2
                Else
                    TextBoxNumberPayment.Text = Math.Round(TermsValue() / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(TermsValue(), 0)
                Else
                    TextBoxNumberPayment.Text = Math.Round(TermsValue() / 12, 0)
                End If
            Case "LUMPSUM"
                TextBoxNumberPayment.Text = 1
        End Select

        ' The fee is recomputed on every call, even when no mode matched, as the loan amount times
        ' the rate divided by 100, rounded to cents. For example, 2.5 on 10,000.00 gives 250.00.
        If (Not String.IsNullOrEmpty(TextBoxServiceFeeRate.Text)) And (Not String.IsNullOrEmpty(TextBoxLoanAmount.Text)) Then
            Dim service_fee_fix_amount As Double = 0
            Dim service_fee_percent As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim loan_amount As Double = CDbl(TextBoxLoanAmount.Text)
            service_fee_fix_amount = Math.Round((loan_amount * service_fee_percent), 2)
            TextBoxServiceFeeFixAmt.Text = FormatNumber(service_fee_fix_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    Private Function TermsValue() As Double
        Dim value As Double = 0
        ' TryParse sets the value to 0 when the text cannot be read. It accepts thousands
        ' separators, so formatted text such as "1,234.00" still parses.
        Double.TryParse(TextBoxTerms.Text, value)
        Return value
    End Function

    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

    Private Sub PostTran()
        ' Users with neither admin status nor add rights get no response. Un-posting below also
        ' needs admin status.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        Try
            If CheckBoxPosted.Checked Then
                If gbAdminStatus = False Then Exit Sub
                ' Outside initial mode, a locked transaction date blocks un-posting without a
                ' message.
                If gbInitial_Mode = False Then
                    If TransactionLock(DateTimePickerDocDate.Value) Then Exit Sub
                End If
                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' DoEvents lets the wait cursor show before the save blocks the UI.
                    Cursor = Cursors.WaitCursor : Application.DoEvents()

                    CheckBoxPosted.Checked = False
                    ' EndEdit pushes the cleared check box into the bound row so the adapter
                    ' update writes it. If the update fails, the box is set back to checked and
                    ' the error is rethrown to the outer handler, which shows its message.
                    myBindingSourceLoan.EndEdit()
                    Try
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    TableLayout_Enable()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Text)
                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor : Application.DoEvents()

                    ' Posting needs an amortization schedule. This Exit Sub, like the others
                    ' inside the Try, still runs Finally, which resets the cursor.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Text)
                        Exit Sub
                    End If
                    ' Posting also clears Released. The earlier value is kept so both boxes can be
                    ' put back if SaveDataTable reports failure.
                    Dim was_released As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    CheckBoxReleased.Checked = False

                    If SaveDataTable() Then
                        RefreshLoan()
                        ' After a successful post, the refreshed loan is shown with the layout
                        ' disabled. Un-posting re-enables it.
                        TableLayout_Disable()
                        Cursor = Cursors.Default
                        MsgBox("Post successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = was_released
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each click runs the whole post or un-post path, based on the check box's state when PostTran
    ''' reads it.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub
End Class
