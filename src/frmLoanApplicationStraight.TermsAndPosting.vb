' Backs the terms and posting controls of the straight loan application form. The numeric text
' boxes are rewritten as grouped numbers, and term keystrokes are filtered. Payment mode, the
' form-level terms_type and the term value combine into a payment count, which is recalculated
' when the term is validated or the mode changes. Clicking the posted check box calls PostTran,
' which saves the new posted flag through SaveDataTable and restores the box if the save fails. It
' needs Loan_ID from a prior save and the gbAdminStatus or AddRight flags.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

#Region "Function and Subs"

    ''' <summary>
    ''' Each field is parsed with CDbl and written back with grouping, so a second pass over already
    ''' formatted text parses again. Decimals are two for amounts, four for rates and none for the
    ''' payment count. Empty fields are skipped. The first non-numeric field throws, so the fields
    ''' after it stay unformatted, and the error is shown in a message box.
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
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub


#End Region

#Region "Control Event"

    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        ' Only digits, backspace (8) and period (46) get through, and any other key is cancelled
        ' by replacing it with Chr(0).
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        ' A period is also dropped when the text already has one, so a typed term keeps at most
        ' one decimal point.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            Else

            End If
        End If

    End Sub

    ''' <summary>
    ''' The payment count is refreshed when focus leaves the term box, and e.Cancel is never set, so
    ''' a bad term never holds the focus.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating

        Calculate_NumberPayment()

    End Sub

    ''' <summary>
    ''' Sets TextBoxNumberPayment from the payment mode and terms_type. A mode not listed here, or a
    ''' terms_type with no branch, leaves the old count in place. Math.Round rounds halves to even.
    ''' </summary>
    Private Sub Calculate_NumberPayment()

        Select Case ComboBoxModePayment.Text
            Case "DAILY"


                ' For example, 1.5 years gives 547.5, which rounds to 548.
                If terms_type = "YEAR" Then
                    '365 days in a year
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = Math.Round(CDbl(TextBoxTerms.Text) * 365)
                    End If
                ElseIf terms_type = "MONTH" Then
                    '30 days in a month
                    If IsNumeric(TextBoxTerms.Text) Then
                        ' Not rounded, so a term of 2.5 months gives 75 payments.
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                    End If
                ElseIf terms_type = "DAY" Then
                    '1 terms = 1 number
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                    End If
                End If

            ' A DAY term has no MONTHLY branch, so the count is left unchanged.
            Case "MONTHLY"

                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 12
                    End If
                ElseIf terms_type = "MONTH" Then
                    ' Val reads an empty box as 0, and Math.Round(2.5) gives 2, because halves
                    ' round to even.
                    TextBoxNumberPayment.Text = Math.Round(CDbl(Val(TextBoxTerms.Text)))

                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then

                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 24
                    End If
                Else
                    ' Any term that is not YEAR is taken as months, at two payments each: 3 months
                    ' gives 6.
                    TextBoxNumberPayment.Text = CDbl(Val(TextBoxTerms.Text) * 2)
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then

                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 52
                    End If
                Else
                    ' A month is counted as four weeks here: 3 months gives 12 payments.
                    TextBoxNumberPayment.Text = CDbl(Val(TextBoxTerms.Text) * 4)
                End If

            Case "QUARTERLY"
                If terms_type = "YEAR" Then

                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 4
                    End If
                Else
                    ' For example, 10 months gives 3.33, which rounds to 3 payments.
                    TextBoxNumberPayment.Text = Math.Round(CDbl(Val(TextBoxTerms.Text) / 3))
                End If

            ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other term as months.
            Case "SEMI-ANNUAL"

                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(Val(TextBoxTerms.Text) * 2)
                Else
                    ' For example, 9 months gives 1.5, which rounds to 2 payments.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If

            Case "ANNUAL"

                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(CDbl(Val(TextBoxTerms.Text)))
                Else
                    ' For example, 18 months gives 1.5, which rounds to 2, and 30 months gives
                    ' 2.5, which also rounds to 2.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            Case "LUMPSUM"
                ' A lump sum is always a single payment, whatever the term.
                TextBoxNumberPayment.Text = 1

        End Select
    End Sub

    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        ' Changing the mode recalculates the count with the term value already entered.
        Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' Posts or un-posts the saved loan, using the current state of CheckBoxPosted as the posted
    ''' state. Without gbAdminStatus or AddRight, nothing happens and no message is shown.
    ''' </summary>
    Private Sub PostTran()
        If gbAdminStatus Or AddRight Then
            ' A loan with no positive Loan_ID has no record yet, so posting is refused.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            Try
                If CheckBoxPosted.Checked = True Then 'POSTED
                    ' Only administrators can un-post, and for other users a posted loan is left
                    ' as it is, with no prompt.
                    If gbAdminStatus Then

                        If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                            ' DoEvents lets the wait cursor show before the save blocks the UI
                            ' thread.
                            Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

                            ' The flag is cleared before saving, so the saved record is stored as
                            ' unposted. If the save fails, the flag is set back.
                            CheckBoxPosted.Checked = False
                            If SaveDataTable() Then
                                ' The loan is reloaded and the layout re-enabled only after the
                                ' un-post is stored.
                                RefreshLoan()


                                TableLayout_Enable()

                                Me.Cursor = Cursors.Default
                                MsgBox("UN-Post successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Text)

                            Else
                                CheckBoxPosted.Checked = True
                            End If
                        End If
                    End If
                Else

                    If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor : Application.DoEvents()

                        CheckBoxPosted.Checked = True
                        ' The amortization is recalculated before the save, so the posted record
                        ' holds figures from the current inputs.
                        CalculateAmortization()
                        If SaveDataTable() Then
                            MsgBox("Post successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Text)
                        Else
                            ' A failed save clears the box again, so the form does not show a post
                            ' that was never stored.
                            CheckBoxPosted.Checked = False
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' The cursor is reset here because the cancel, failure and exception paths skip
                ' the resets inside the branches.
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        ' Every click goes through PostTran, which confirms the change and saves it.
        PostTran()
    End Sub

#End Region

End Class
