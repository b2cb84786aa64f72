' Manages the loan term and payment-count fields of the loan form and the posted state of a saved
' loan. The term box's KeyPress handler filters keys and sets the shared decimal_point flag. That
' flag tells TextChanged whether to reformat while the user types. Leaving the box formats it, and
' validation refuses an empty term and then recomputes the number of payments, as does any change
' of payment mode. Clicking the posted check box runs PostTran, which flips the posted flag,
' saves, refreshes, enables or disables the layout and writes an audit trail entry.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reformats each non-empty numeric field in place: 2 decimals for amounts and the term, 0 for
    ''' the payment count, 6 for the interest rate and 4 for the service fee rate. A leading zero is
    ''' shown and negatives go in parentheses, so 0.5 shows as "0.50" and -12 as "(12.00)". Text
    ''' CDbl cannot convert raises an error that ends the run, so fields after it stay unformatted
    ''' and one message is shown.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            If TextBoxTotalLoanAmount.Text <> "" Then
                TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxLoanAmount.Text <> "" Then
                TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxTerms.Text <> "" Then
                TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxNumberPayment.Text <> "" Then
                TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True)
            End If
            If TextBoxInterestRate.Text <> "" Then
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 6, TriState.True, TriState.True)
            End If
            If TextBoxServiceFeeRate.Text <> "" Then
                TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True)
            End If
            If TextBoxAmortization.Text <> "" Then
                TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxPrincipal.Text <> "" Then
                TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxInterest.Text <> "" Then
                TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxServiceFee.Text <> "" Then
                TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxSalary.Text <> "" Then
                TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxPaySlipdeduction.Text <> "" Then
                TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxPrincipalForward.Text <> "" Then
                TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxInterestForward.Text <> "" Then
                TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True)
            End If
            If TextBoxServiceFeeFixAmt.Text <> "" Then
                TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Lets through only digits, backspace (8) and the period (46); any other key is blanked so
    ''' nothing is inserted.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            If Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8) And (Asc(e.KeyChar) <> 46) Then
                e.KeyChar = ""
            End If
            ' A second period is blanked. When the text already holds a point and is longer than
            ' two characters, the last two characters are selected so the next digits overwrite
            ' the decimals; "12.00" selects "00".
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""
                End If
                Dim Decimalplaces As Integer = 2
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 And TextBoxTerms.Text.Length > Decimalplaces Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - Decimalplaces
                    TextBoxTerms.SelectionLength = Decimalplaces

                End If
            End If
            ' InStr is 1-based and returns 0 when there is no point, while SelectionStart is
            ' 0-based. The flag is therefore False only when the caret is left of the point: in
            ' "12.00" the point is at 3, and a caret at 2 or less gives False. With no point the
            ' flag is always True. The caret is read before the key is applied.
            Dim dotpos As Integer = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            Dim cpos As Integer = TextBoxTerms.SelectionStart
            If cpos < dotpos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Formats to 2 decimals on leaving the box, skipping text IsNumeric rejects so an invalid
    ''' entry stays as typed.
    ''' </summary>
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
    End Sub

    ''' <summary>
    ''' Reformats only while the caret was in the whole-number part, then puts the caret just before
    ''' the ".dd" tail. Typing 3 before the point in "12.00" gives "123.00" with the caret at 6 - 3
    ''' = 3, and "1234.00" becomes "1,234.00" with the caret at 5. Non-numeric text makes CDbl fail
    ''' and shows the error message.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            If Len(TextBoxTerms.Text) > 0 Then
                If decimal_point = False Then
                    Dim Decimalplaces As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), Decimalplaces, TriState.True, TriState.True)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (Decimalplaces + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling on empty text keeps focus in the term box until something is entered; any other
    ''' text recomputes the payment count, with unparseable text counting as 0.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If
    End Sub

    ''' <summary>
    ''' Turns the term, counted in terms_type units, into a payment count for the selected mode. A
    ''' mode or terms_type matching no case leaves the field unchanged. Empty terms count as 0.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        ' Worked results: MONTHLY with a YEAR term of 2.5 gives 30; DAILY with 1.5 years gives
        ' 547.5, rounded half to even to 548. Products without Math.Round keep fractions, so 1.125
        ' years MONTHLY writes 13.5.
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                'Daily word equivalence
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(TermsValue() * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    ' DAILY counts a month as 30 days, so a 3-month term gives 90; DAY terms are
                    ' used as the count directly.
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TermsValue() * 30
                ElseIf terms_type = "DAY" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TermsValue()
                End If
            Case "MONTHLY"
                'Monthly word equivalence
                If terms_type = "YEAR" Then
                    ' MONTHLY handles only YEAR and MONTH terms; a DAY term leaves the field as it
                    ' was.
                    TextBoxNumberPayment.Text = TermsValue() * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(TermsValue(), 0)
                End If
            Case "SEMI-MONTHLY"
                'Semi-monthly word equivalence
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 24
                Else
                    ' Any non-YEAR term, DAY included, is read as months at 2 payments each, so 6
                    ' months gives 12.
                    TextBoxNumberPayment.Text = TermsValue() * 2
                End If
            Case "WEEKLY"
                'Weekly word equivalence
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 52
                Else
                    ' Any non-YEAR term counts 4 weeks per month, so 6 months gives 24 while 0.5
                    ' years gives 26.
                    TextBoxNumberPayment.Text = TermsValue() * 4
                End If
            Case "QUARTERLY"
                'Quarterly word equivalence
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = TermsValue() * 4
                Else
                    ' Months are divided by 3 and rounded, so 4 months gives 1 and 5 months gives
                    ' 2.
                    TextBoxNumberPayment.Text = Math.Round(TermsValue() / 3, 0)

                End If
            ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other term as months.
            Case "SEMI-ANNUAL"
                'Semi-annual word equivalence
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
                ' LUMPSUM is a single payment whatever the term.
                TextBoxNumberPayment.Text = 1
        End Select

    End Sub

    ''' <summary>
    ''' Double.TryParse leaves 0 in value when parsing fails, so empty or non-numeric text counts as
    ''' 0. It accepts the current culture's group separators, so the formatted "1,234.00" reads back
    ''' as 1234 under comma grouping.
    ''' </summary>
    Private Function TermsValue() As Double
        Dim value As Double = 0
        Double.TryParse(TextBoxTerms.Text, value)
        Return value
    End Function

    ''' <summary>
    ''' Recomputes the payment count whenever the payment mode changes, using the current term and
    ''' terms_type.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' Users who are neither admin nor hold AddRight are turned away without a message, and a loan
    ''' with a Loan_ID of 0 or less must be saved first.
    ''' </summary>
    Private Sub PostTran()
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Try


            ' Un-posting is limited to admins, and outside initial mode a TransactionLock on the
            ' document date stops it silently.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then
                    Exit Sub
                End If
                If gbInitial_Mode = False Then
                    If TransactionLock((Me.DateTimePickerDocDate.Value)) Then
                        Exit Sub
                    End If
                End If
                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor paint before the database work.
                    Application.DoEvents()
                    ' The flag is cleared before EndEdit so the bound row carries the un-posted
                    ' state into the adapter Update. If the write fails, the box is restored and
                    ' the error rethrown to the outer handler, which shows its message.
                    CheckBoxPosted.Checked = False
                    Try
                        Me.myBindingSourceLoan.EndEdit()
                        Me.myAdapterLoan.Update((Me.myDataSetLoan.Tables(0)))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    TableLayout_Enable()
                    RefreshLoan()
                    ' The audit entry text is "#" plus the loan number, " / " and the document
                    ' date as yyyy-MM-dd, logged under LOAN.
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxLoanNumber.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)


                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Posting needs an existing amortization. The posted flag is set before
                    ' SaveDataTable so the save includes it, and cleared again if the save reports
                    ' failure so the box does not stay checked.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxPosted.Checked = True
                        If SaveDataTable() = True Then
                            RefreshLoan()
                            TableLayout_Disable()
                            ' The cursor is reset before the success message; the Finally block
                            ' resets it on every path.
                            Me.Cursor = Cursors.Default
                            MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                            audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                            audit_reference = "#" & TextBoxLoanNumber.Text
                            audit_activity = "POSTED"
                            audit_str = audit_reference & " / " & audit_doc_date
                            Add_Audit_Trail(audit_activity, "LOAN", audit_str)
                        Else
                            CheckBoxPosted.Checked = False
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

End Class
