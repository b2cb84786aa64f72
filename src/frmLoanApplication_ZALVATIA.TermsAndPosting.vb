' Handles the loan form's term entry, its payment-count calculation and the post/un-post toggle.
' KeyPress on the terms box filters keys and sets the shared decimal_point flag. TextChanged reads
' that flag to decide whether to reformat to two decimals while the user types. LostFocus and
' Validating finish the value, and Validating refuses an empty box before recomputing the number
' of payments from the payment mode and terms_type. Clicking the Posted checkbox runs PostTran,
' which flips the stored Posted flag and saves, putting the box back when saving fails.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites each non-empty box in display form: money to 2 decimals, rates to 4, payment count
    ''' to 0, with a leading zero and negatives in parentheses. Text that CDbl cannot read throws,
    ''' and the catch ends the whole pass, so boxes after the bad one keep their raw text.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            If TextBoxTotalLoanAmount.Text <> "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, True, True)
            If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, True, True)
            If TextBoxTerms.Text <> "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, True, True)
            If TextBoxNumberPayment.Text <> "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, True, True)
            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, True, True)
            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, True, True)
            If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, True, True)
            If TextBoxAmortization.Text <> "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, True, True)
            If TextBoxPrincipal.Text <> "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, True, True)
            If TextBoxInterest.Text <> "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, True, True)
            If TextBoxServiceFee.Text <> "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, True, True)
            If TextBoxSalary.Text <> "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, True, True)
            If TextBoxPaySlipdeduction.Text <> "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, True, True)
            If TextBoxPrincipalForward.Text <> "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, True, True)
            If TextBoxInterestForward.Text <> "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, True, True)
            If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, True, True)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            Dim pintDigitsAfterdecimal As Integer
            Dim position, start_position As Integer
            ' Only digits, backspace (8) and period (46) get through; setting KeyChar to Chr(0)
            ' cancels any other key.
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = Chr(0)
            If Asc(e.KeyChar) = 46 Then
                ' InStr returns a 1-based position or 0, so any nonzero result means a period
                ' already exists and this one is cancelled.
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) Then e.KeyChar = Chr(0)
                pintDigitsAfterdecimal = 2
                ' With more than two characters, the last two are selected so that a typed period
                ' replaces them; "123" becomes "1.".
                If (TextBoxTerms.Text.Length > pintDigitsAfterdecimal) Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - pintDigitsAfterdecimal
                    TextBoxTerms.SelectionLength = pintDigitsAfterdecimal
                End If
            End If
            ' decimal_point is True when the caret is at or past the period, or when there is no
            ' period (position 0). It is False only while editing the whole-number part, which is
            ' when TextChanged reformats.
            position = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            start_position = TextBoxTerms.SelectionStart
            If start_position < position Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, True, True)
    End Sub
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            Dim pintDigitsAfterDecimal As Integer
            ' A non-empty string gives a nonzero length, which converts to True.
            If Len(TextBoxTerms.Text) Then
                If Not decimal_point Then
                    pintDigitsAfterDecimal = 2
                    ' Reformatting puts the caret just before the period. For "12345" the text
                    ' becomes "12,345.00", length 9, so SelectionStart is 9 - 3 = 6 and typing
                    ' continues in the whole-number part.
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), pintDigitsAfterDecimal, True, True)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (pintDigitsAfterDecimal + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Cancelling keeps focus in the box until terms are entered, so the payment count is only
    ''' recomputed from a non-empty value.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If
    End Sub
    ''' <summary>
    ''' Converts terms into a payment count for the chosen mode. Under YEAR it multiplies by
    ''' payments per year, and DAILY rounds the result: 1.5 years gives 547.5, which Math.Round
    ''' makes 548. For the other modes, any non-YEAR type is treated as months and divided or
    ''' multiplied; QUARTERLY with 10 gives 10 / 3 = 3.33, which rounds to 3. A mode/type pair with
    ''' no branch, such as MONTHLY with DAY, leaves the count as it was.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = Math.Round(CDbl(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                ElseIf terms_type = "DAY" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    ' Val reads only the leading numeric characters and gives 0 for text it cannot
                    ' start reading, so no IsNumeric test is needed here.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If

            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 24
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 52
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 4
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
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
                ' A lump sum is always a single payment, whatever the terms.
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub

    ''' <summary>
    ''' Recomputing on mode change keeps the count in step with the new frequency without
    ''' re-entering terms.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

    Private Sub PostTran()
        ' Users with neither admin status nor add rights get no response at all.
        If Not (gbAdminStatus Or AddRight) Then
            Exit Sub
        End If
        ' A loan ID of zero or less means the record has never been saved, so there is no row to
        ' post.
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Try
            If CheckBoxPosted.Checked = True Then
                ' Un-posting is for admins only; anyone else returns without a prompt.
                If Not gbAdminStatus Then Exit Sub
                Dim msg_result As MsgBoxResult
                msg_result = MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If msg_result = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor show before the save blocks the UI thread.
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' EndEdit pushes the unchecked Posted value from the binding into the row;
                    ' otherwise Update would write the old value. A failed save puts the box back.
                    Try
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    ' Unposting re-enables the layout so the loan can be edited again.
                    TableLayout_Enable()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)
                End If
            Else
                Dim msg_result As MsgBoxResult
                msg_result = MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If msg_result = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Posting requires amortization to exist. Exit Sub here still runs Finally,
                    ' which resets the cursor.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    End If
                    CheckBoxPosted.Checked = True
                    ' SaveDataTable reports success as True. On failure the box is cleared again
                    ' so it matches what is stored.
                    If SaveDataTable() = True Then
                        ' The loan is reloaded before the layout is locked, so the locked form
                        ' shows the saved values.
                        RefreshLoan()
                        TableLayout_Disable()
                        Me.Cursor = Cursors.Default
                        MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxPosted.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors from either branch end here, including the exception re-thrown after a failed
            ' un-post save.
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit from the Try, including the early Exit Sub, so the wait cursor
            ' never stays on.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the checkbox is the route into PostTran here; the box's state is then set by
    ''' PostTran's outcome.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub
End Class
