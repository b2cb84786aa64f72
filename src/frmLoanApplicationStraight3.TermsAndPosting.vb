' Covers the loan form's terms entry, payment-count calculation, number formatting and posting.
' Keystrokes in the Terms box are filtered. Leaving that box or changing the payment mode
' recomputes the payment count from the Terms text, the form's terms_type and the mode text.
' Clicking the Posted check box runs PostTran. PostTran flips the Posted and Released boxes,
' recalculates amortization when posting, and saves through SaveDataTable. If the save fails, it
' puts the check boxes back, so the boxes on screen match what was stored.
Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    'VARIABLES
    ''' <summary>
    ''' Reformats each non-empty field in place: amounts to 2 decimals, rates to 4, payment count to
    ''' none, with negatives in parentheses. A field that fails CDbl throws, and every field after
    ''' it stays unformatted.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            ' The third argument, IncludeLeadingDigit, is True, so a fraction shows as 0.50 rather
            ' than .50.
            If Me.TextBoxTotalLoanAmount.Text <> "" Then Me.TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxLoanAmount.Text <> "" Then Me.TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxTerms.Text <> "" Then Me.TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxNumberPayment.Text <> "" Then Me.TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxInterestRate.Text <> "" Then Me.TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxInterestRate.Text <> "" Then Me.TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxServiceFeeRate.Text <> "" Then Me.TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxAmortization.Text <> "" Then Me.TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxPrincipal.Text <> "" Then Me.TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxInterest.Text <> "" Then Me.TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxServiceFee.Text <> "" Then Me.TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If Me.TextBoxSalary.Text <> "" Then Me.TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxPaySlipdeduction.Text <> "" Then Me.TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxPrincipalForward.Text <> "" Then Me.TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If Me.TextBoxInterestForward.Text <> "" Then Me.TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not (Asc(e.KeyChar) = 8) And Not (Asc(e.KeyChar) = 46) Then e.KeyChar = ""   'allow numbers,backspace,decimal point only
        ' InStr returns 0 only when no point is present yet, so a second decimal point is dropped.
        ' For example, with 1.5 already typed, another "." is discarded.
        If Asc(e.KeyChar) = 46 Then If InStr(Me.TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = ""
    End Sub


    ''' <summary>
    ''' The payment count is recalculated every time focus leaves Terms. e.Cancel is never set, so
    ''' validation never keeps focus in the box.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' The count depends on both ComboBoxModePayment.Text and terms_type. Unlisted modes, and
    ''' unlisted unit-and-mode pairs such as MONTHLY with DAY, leave the previous count in place.
    ''' Math.Round here rounds halves to even: ANNUAL with 30 months gives 2.5, shown as 2; 18
    ''' months gives 1.5, shown as 2.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    ' A daily schedule over 2 years gives 2 × 365 = 730 payments, with no leap
                    ' days.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    ' Months count as 30 days each, so 6 months gives 180. Unlike the YEAR branch,
                    ' empty text leaves the count alone instead of writing 0.
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 30
                ElseIf terms_type = "DAY" Then
                    ' A day term is taken as the count directly. Text that is not numeric leaves
                    ' the previous count unchanged.
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    ' YEAR branches use Val like the others, so empty or non-numeric text
                    ' yields 0.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    ' With a term in months, one payment falls each month. Fractional months such
                    ' as 6.5 round to even, giving 6.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 24
                Else
                    ' Any non-YEAR unit is treated as months, two payments each. So 6 months gives
                    ' 12 payments, and a DAY term would be multiplied the same way.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 52
                Else
                    ' Months are counted as four weeks, so 12 months gives 48 payments, not the 52
                    ' of the YEAR branch.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                Else
                    ' For example, 10 months divided by 3 is 3.33, which rounds to 3 quarterly
                    ' payments.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
            ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other term as months.
            Case "SEMI-ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            Case "LUMPSUM"
                ' A lump sum is always a single payment, whatever the Terms text says.
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub


    ''' <summary>
    ''' A mode change recomputes the count from the Terms text and terms_type already present.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

    Private Sub PostTran()
        ' Users with neither the admin flag nor AddRight get no prompt at all. Loan_ID must be
        ' positive, meaning the loan has been saved, before posting in either direction.
        If gbAdminStatus Or AddRight Then
            If Loan_ID > 0 Then
                Try
                    ' The action follows the box's current Checked state: True leads to
                    ' un-posting, False to posting.
                    If CheckBoxPosted.Checked = True Then
                        If gbAdminStatus Then
                            ' Only an admin may un-post. That is allowed in gbInitial_Mode, or
                            ' when TransactionLock does not lock the document date; otherwise the
                            ' click does nothing.
                            If gbInitial_Mode OrElse Not TransactionLock(DateTimePickerDocDate.Value) Then
                                If (MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes) Then
                                    Me.Cursor = Cursors.WaitCursor
                                    ' DoEvents lets the wait cursor show before the save starts.
                                    Application.DoEvents()
                                    ' The flag is cleared before SaveDataTable so the saved row
                                    ' carries it. It is set back if the save fails.
                                    CheckBoxPosted.Checked = False
                                    If SaveDataTable() Then
                                        RefreshLoan()
                                        TableLayout_Enable()
                                        Me.Cursor = Cursors.Default
                                        MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)
                                    Else
                                        CheckBoxPosted.Checked = True
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If (MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, Me.Text) = MsgBoxResult.Yes) Then
                            Me.Cursor = Cursors.WaitCursor
                            Application.DoEvents()
                            ' The Released state is captured first, so it can be restored if the
                            ' save fails.
                            Dim was_released As Boolean = CheckBoxReleased.Checked
                            CheckBoxPosted.Checked = True
                            Me.CheckBoxReleased.Checked = False
                            ' Amortization is recalculated after the flags change and before the
                            ' save, so the saved post uses the current field values.
                            Call CalculateAmortization()
                            If SaveDataTable() Then
                                MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                            Else
                                CheckBoxPosted.Checked = False
                                CheckBoxReleased.Checked = was_released
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    ' The cursor is reset on every exit, including cancelled prompts, failed saves
                    ' and exceptions.
                    Me.Cursor = Cursors.Default
                End Try
            Else
                MsgBox("Please save loan first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            End If
        End If


    End Sub

    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        ' Every click goes through PostTran, which checks rights, asks the user to confirm, and
        ' restores the check boxes if the save fails.
        PostTran()
    End Sub

End Class
