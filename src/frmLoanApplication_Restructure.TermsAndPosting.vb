' Handles the terms box, the payment count and the posting steps of a loan restructure form.
' Keystrokes in the terms box are filtered, and the box is reformatted to two decimals as it
' changes. A shared decimal_point flag links these steps: the KeyPress handler sets it and the
' TextChanged handler reads it. When the terms box is validated or the payment mode changes, the
' number of payments is recomputed from the terms, the mode and terms_type. Clicking the posted
' checkbox posts or un-posts the saved loan, writes the flag through the form's data objects, and
' locks or unlocks the layout to match.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites each non-empty box in place with digit grouping and a leading zero: amounts get 2
    ''' decimals, the payment count gets 0 and the rates get 4. The first box whose text CDbl cannot
    ''' read ends the pass with an error message, and the boxes after it stay unformatted.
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
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    ''' <summary>
    ''' Only digits, backspace (8) and the period (46) get through; any other key is blanked. The
    ''' handler runs before the key reaches the box, so every text it reads is the value before this
    ''' keystroke.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            Dim lint_decimallength As Integer
            Dim lint_pointposition As Integer
            Dim lint_cursorposition As Integer

            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If

            ' A second period is not inserted. When the text is longer than two characters, the
            ' last two are selected instead, so typing a period in "12.00" selects "00" and the
            ' next digits overwrite the decimals.
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""
                End If

                lint_decimallength = 2

                If TextBoxTerms.Text.Length > lint_decimallength Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - lint_decimallength
                    TextBoxTerms.SelectionLength = lint_decimallength
                End If
            End If

            ' InStr is 1-based and returns 0 when there is no period, while SelectionStart is
            ' 0-based. In "12.00" the point position is 3: a caret at 2 (just before the period)
            ' gives False, and a caret at 3 gives True. With no period, no caret is below 0, so
            ' the flag is True.
            lint_pointposition = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            lint_cursorposition = TextBoxTerms.SelectionStart

            If lint_cursorposition < lint_pointposition Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        ' Text that is not numeric is left as typed.
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    ''' <summary>
    ''' Reformats only while the caret sits in the whole-number part, and then puts the caret just
    ''' before the period. For example, "1234.00" becomes "1,234.00" with the caret at 8 - 3 = 5.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            If Len(TextBoxTerms.Text) > 0 Then
                If decimal_point = False Then
                    Dim lint_length As Integer
                    lint_length = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), lint_length, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (lint_length + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Empty text cancels validation, so focus stays in the box. Any non-empty text, numeric or
    ''' not, goes on to the payment count.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If
    End Sub

    Private Sub Calculate_NumberPayment()
        ' This needs an exact match on the mode text and on terms_type, which is set outside this
        ' method. Anything unmatched leaves the number of payments unchanged. Val returns 0 for empty
        ' text, and stops at the first character it cannot read, so a grouped value like
        ' "1,234.00" reads as 1.
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    ' Math.Round uses banker's rounding here. For example, 1.5 years gives 547.5,
                    ' which becomes 548.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    ' Three months gives 90 payments. This path is not rounded, so 2.5 months
                    ' gives 75.
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                ElseIf terms_type = "DAY" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    ' Only YEAR and MONTH terms are handled here; a DAY term leaves the count as
                    ' it was.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 24
                Else
                    ' Any term type other than YEAR is read as months, so 6 gives 12 payments.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 52
                Else
                    ' Any term type other than YEAR counts 4 weeks per month, so 3 gives 12.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                Else
                    ' Seven months gives 7 / 3 = 2.33, which rounds to 2.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other term as months.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                Else
                    ' Nine months gives 1.5, which rounds to the even number 2.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                Else
                    ' Eighteen months gives 1.5, which becomes 2, and 30 months gives 2.5, which
                    ' also becomes 2.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            Case "LUMPSUM"
                ' A lump sum is always one payment, whatever the terms are.
                TextBoxNumberPayment.Text = 1
        End Select

    End Sub

    ''' <summary>
    ''' Any change of mode recomputes the count at once, using the terms already in the box.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' Runs only for an admin or a user with add rights, and only for a loan already saved (Loan_ID
    ''' above 0). The path follows the box's Checked value at call time: True un-posts and False
    ''' posts.
    ''' </summary>
    Private Sub PostTran()
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If Me.Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Try

            If CheckBoxPosted.Checked = True Then   'un post
                ' Add rights alone allow posting but not un-posting, and this exit shows no
                ' message.
                If Not gbAdminStatus Then Exit Sub
                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save blocks the form.
                    Application.DoEvents()

                    CheckBoxPosted.Checked = False
                    ' EndEdit pushes the checkbox change into the bound row. Without it, Update
                    ' would have nothing new to write. A failed save puts the box back.
                    Try
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    ' Unlocks the layout so that the un-posted loan can be edited again.
                    TableLayout_Enable()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            Else
                'Validate Amortization exist  4 PAyment
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' A loan cannot be posted until its amortization exists.
                    If Not Check_AmortizationExist() Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Me.Text)
                    Else
                        ' The flag is set before the save so that the save writes it. If
                        ' SaveDataTable returns False, the box goes back to unposted.
                        CheckBoxPosted.Checked = True

                        If SaveDataTable() Then
                            ' Reloads the loan after a successful save, and then locks the layout
                            ' against edits.
                            RefreshLoan()

                            TableLayout_Disable()
                            Me.Cursor = Cursors.Default
                            MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                        Else
                            CheckBoxPosted.Checked = False
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            ' Shows failures from either path, including the rethrown un-post error.
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit inside the Try, including the early Exit Sub after un-posting, so
            ' the wait cursor is always reset.
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Every click goes through PostTran, which decides the direction and checks the rights.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

End Class
