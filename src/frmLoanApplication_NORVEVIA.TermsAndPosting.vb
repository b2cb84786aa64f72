' Handles the terms, payment-count and posting parts of a loan application form. Keystrokes in the
' terms box are filtered, and the amount is reformatted to two decimals as the user types. On
' validation or a change of payment mode, the terms are turned into a number of payments using the
' selected mode and the form-level terms_type. The keypress and text-changed handlers share the
' decimal_point flag, which keypress sets from where the caret is. PostTran posts or un-posts the
' saved loan record and puts the checkboxes back when the save fails.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_NORVEVIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reformats every non-empty box with grouping from regional settings: amounts get 2 decimals,
    ''' rates 4 and the payment count 0, so "1234.5" in an amount box becomes "1,234.50" under a
    ''' comma-grouping locale. If any box holds non-numeric text, CDbl throws and the boxes after it
    ''' stay unformatted.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            ' ****FORMAT TEXTBOX AS 2 DECIMAL PLACE AFTER LEAVING FOCUS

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
            ' The first conversion failure ends the pass here and only reports the error.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            ' Only digits, backspace (8) and the period (46) get through; setting KeyChar to
            ' ChrW(0) discards any other key.
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If
            If Asc(e.KeyChar) = 46 Then
                ' InStr returns the 1-based position of the period or 0, so any existing period
                ' counts as True and a second one is dropped.
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ChrW(0)
                End If
                ' Typing a period, whether or not it gets through, moves the caret onto the last
                ' two characters, so with "1,500.00" (length 8) the selection starts at 6 and
                ' covers "00".
                Dim decimal_place As Integer = 2
                If TextBoxTerms.Text.Length > decimal_place Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - decimal_place
                    TextBoxTerms.SelectionLength = decimal_place
                End If
            End If

            ' fp is the 1-based position of the period (0 if none) and cp is the 0-based caret
            ' taken before the key is inserted, so cp < fp means the caret is in the whole-number
            ' part. For "50.00", fp = 3: a caret at 1 gives False and text-changed reformats,
            ' while a caret at 3 gives True and the decimals are left alone. With no period, fp =
            ' 0 and the flag is always True.
            Dim fp As Integer = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            Dim cp As Integer = TextBoxTerms.SelectionStart
            If cp < fp Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
    ''' <summary>
    ''' Formats the text once focus leaves, which also covers edits made after the period that
    ''' text-changed skipped.
    ''' </summary>
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub
    ''' <summary>
    ''' Runs only while the caret was in the whole-number part. For example, typing 0 with the caret
    ''' at 1 in "5.00" gives "50.00", which is reformatted, and the caret goes to 5 - 3 = 2, just
    ''' before the period.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            If Len(TextBoxTerms.Text) > 0 Then
                If decimal_point = False Then
                    Dim dp As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), dp, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (dp + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' An empty terms box cancels validation, so focus stays there until a value is entered.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If
    End Sub
    ''' <summary>
    ''' Converts the terms into a payment count. With terms_type YEAR it uses 365, 12, 24, 52, 4, 2
    ''' or 1 payments per year. Otherwise it treats the terms as months, except that DAILY also has
    ''' a DAY case and MONTHLY has no case besides YEAR and MONTH. An unlisted mode leaves the count
    ''' unchanged.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        ' CALCULATE PAYMENT MODE
        Dim payment As String = ComboBoxModePayment.Text

        Select Case payment
            Case "DAILY"
                If terms_type = "YEAR" Then
                    ' Math.Round rounds halves to even, so 1.5 years gives 547.5, which rounds to
                    ' 548.
                    TextBoxNumberPayment.Text = Math.Round(CDbl(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    ' MONTH and DAY exit quietly on non-numeric text instead of letting CDbl
                    ' throw.
                    If Not IsNumeric(TextBoxTerms.Text) Then Exit Sub
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                ElseIf terms_type = "DAY" Then
                    If Not IsNumeric(TextBoxTerms.Text) Then Exit Sub
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    ' Val yields 0 for non-numeric text where CDbl would throw; for example, 12
                    ' months gives 12 payments.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 24
                Else
                    ' SEMI-MONTHLY counts two payments per month, so 6 months gives 12.
                    TextBoxNumberPayment.Text = CDbl(Val(TextBoxTerms.Text) * 2)
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 52
                Else
                    ' WEEKLY counts four payments per month here but 52 per year, so 12 months
                    ' gives 48 and 1 year gives 52.
                    TextBoxNumberPayment.Text = CDbl(Val(TextBoxTerms.Text) * 4)
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 4
                Else
                    ' For example, 10 months gives 3.33, which rounds to 3 payments.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(Val(TextBoxTerms.Text) * 2)
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                Else
                    ' Halves round to even, so 18 months gives 1.5, which rounds to 2.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            Case "LUMPSUM"
                ' A lump sum is always a single payment, whatever the terms.
                TextBoxNumberPayment.Text = 1
            Case Else
        End Select
    End Sub
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        ' A mode change recounts only when terms exist, so Calculate_NumberPayment never sees an
        ' empty box from here.
        If TextBoxTerms.Text <> "" Then Calculate_NumberPayment()
    End Sub

    Private Sub PostTran()
        ' A user needs admin status or the add right to post at all, and the un-post path below
        ' also requires admin status.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        ' The record must be saved first, because the save writes to the loan row this ID
        ' identifies.
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' ****************************************************************
        ' ************* POSTING
        Try
            If CheckBoxPosted.Checked Then
                If Not gbAdminStatus Then Exit Sub
                ' Outside initial mode, a locked transaction date blocks un-posting without a
                ' message from this method.
                If Not gbInitial_Mode Then If TransactionLock(DateTimePickerDocDate.Value) Then Exit Sub
                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save blocks the form.
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' Commits the pending row edit so the cleared flag is in the table before the
                    ' adapter writes it. A failed save puts the box back.
                    Try
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    ' Un-posting re-opens the layout for editing, which mirrors
                    ' TableLayout_Disable after a post.
                    TableLayout_Enable()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Text)

                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' This exit inside the Try still passes through Finally, which resets the
                    ' cursor.
                    If Not Check_AmortizationExist() Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Text)
                        Exit Sub
                    End If
                    ' The released flag is kept so it can be restored if the save fails, since
                    ' posting clears it.
                    Dim was_released As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    CheckBoxReleased.Checked = False
                    ' On success the loan is reloaded and the layout locked. On failure both
                    ' checkboxes are restored, so what is on screen still matches the stored row.
                    If SaveDataTable() Then
                        RefreshLoan()

                        TableLayout_Disable()
                        Me.Cursor = Cursors.Default

                        MsgBox("Post successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = was_released
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any error, including one rethrown by the un-post save, ends here, and Finally resets
            ' the cursor on every path through the Try.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the posted checkbox runs the whole post or un-post flow instead of simply editing
    ''' the flag.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

End Class
