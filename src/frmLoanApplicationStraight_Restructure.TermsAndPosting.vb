' Reformats the loan form's numeric text boxes, restricts and formats the Terms entry, turns the
' term into a number of payments, and posts or unposts a saved loan. The Terms KeyPress handler
' sets the shared decimal_point flag, and TextChanged reads it to decide whether to reformat while
' the user types. Validating and a change of payment mode both call Calculate_NumberPayment, which
' reads the shared terms_type. Posting needs a saved Loan_ID and an amortization; it flips
' CheckBoxPosted before SaveDataTable and restores it if the save fails.
Option Explicit On

Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    ''TERMS VALIDATION-VARIABLE

#Region "FORMATTING"

    ''' <summary>
    ''' Each non-empty box is parsed with CDbl and rewritten with digit grouping and a leading zero.
    ''' Amounts get 2 decimals, the payment count 0, and rates 4; for example 12345.6 becomes
    ''' "12,345.60" and .5 as a rate becomes "0.5000".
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
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True)
            End If
            If TextBoxInterestRate.Text <> "" Then
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True)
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
            ' A box that CDbl cannot parse throws, so every box after it in this sequence is left
            ' unformatted.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

#End Region

#Region "TERMS VALIDATION"

    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            ' Only digits, backspace (8) and the period (46) get through; replacing KeyChar with
            ' Chr(0) discards any other key.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If

            If Asc(e.KeyChar) = 46 Then
                ' A second period is discarded, so the term keeps at most one decimal point.
                If InStr(TextBoxTerms.Text, ".", vbTextCompare) Then
                    e.KeyChar = Chr(0)
                End If
                Dim decimalplace As Integer = 2
                ' When a period is typed into text that already has one, the last two characters
                ' are selected, so the next digits overwrite the two decimals. For "12.00" the
                ' selection starts at 3 and covers "00".
                If TextBoxTerms.Text.Length > decimalplace AndAlso InStr(TextBoxTerms.Text, ".", vbTextCompare) <> 0 Then
                    TextBoxTerms.SelectionStart() = TextBoxTerms.Text.Length - decimalplace
                    TextBoxTerms.SelectionLength = decimalplace
                End If
            End If

            ' KeyPress runs before the key reaches the text, so this compares the caret with the
            ' period in the text as it was. InStr is 1-based and SelectionStart is 0-based: in
            ' "12.00" Place is 3, so a caret at 2 (before the period) gives False and a caret at 3
            ' (after it) gives True. With no period Place is 0, which always gives True.
            Dim Position As Integer
            Dim Place As Integer
            Place = InStr(TextBoxTerms.Text, ".", vbTextCompare)
            Position = TextBoxTerms.SelectionStart
            If Position < Place Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the box rounds a numeric term to two decimals, so "5" becomes "5.00"; non-numeric
    ''' text is left as it is.
    ''' </summary>
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then
            TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
        End If
    End Sub

    ''' <summary>
    ''' Reformats only while decimal_point is False, meaning the user is typing left of the period.
    ''' Typing "3" at caret 2 in "12.00" gives "123.00", and the caret is put back 3 characters from
    ''' the end, just before the period. An empty box or text without a period never reaches this
    ''' branch.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Dim decimalplace As Integer
        Try

            If Len(TextBoxTerms.Text) > 0 AndAlso decimal_point = False Then
                decimalplace = 2
                TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), decimalplace, TriState.True, TriState.True)
                TextBoxTerms.SelectionStart() = Me.TextBoxTerms.Text.Length - (decimalplace + 1)
                TextBoxTerms.SelectionLength = 0
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' An empty term cancels validation, which keeps focus in the box; any other text recomputes
    ''' the payment count.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If
    End Sub

    ''' <summary>
    ''' Maps the term to a payment count according to the payment mode and terms_type. For example,
    ''' a DAILY 1.5-year term is 1.5 × 365 = 547.5, which Math.Round brings to 548. A MONTHLY 2-year
    ''' term gives 24, and a 7-month QUARTERLY term gives 7 / 3 ≈ 2.33, which rounds to 2. A mode or
    ''' terms_type with no matching branch leaves TextBoxNumberPayment unchanged.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    ' Only DAILY YEAR terms are rounded; the MONTH and DAY branches keep any
                    ' fraction, so 1.5 months gives 45 and 2.5 days gives 2.5.
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = Math.Round(CDbl(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                    End If
                ElseIf terms_type = "DAY" Then
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                    End If
                End If

            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If

            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 24
                Else
                    ' Any terms_type other than YEAR is read as months here, at 2 payments per
                    ' month; WEEKLY uses 4 per month.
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

            ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other as months; LUMPSUM is always a single payment.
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
                ' A lump sum is one payment whatever the term.
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub

    ''' <summary>
    ''' Changing the mode recomputes the count from the term already entered.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

#End Region


#Region "POSTING"

    ''' <summary>
    ''' Users with neither admin status nor AddRight are turned away silently. The loan must already
    ''' be saved, because the posted flag is stored through SaveDataTable.
    ''' </summary>
    Private Sub PostTran()
        If gbAdminStatus = False And AddRight = False Then
            Return
        End If
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Return
        End If
        Try
            If CheckBoxPosted.Checked = True Then 'UNPOST
                ' Only an admin can unpost; anyone else gets no prompt and nothing changes.
                If gbAdminStatus = True Then
                    If MsgBox("Do you want to UN-POST this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        ' The checkbox is cleared before the save so that the stored record
                        ' carries the unposted state. If the save fails, the checkbox is set back
                        ' so the form still matches the record.
                        CheckBoxPosted.Checked = False
                        If SaveDataTable() = True Then
                            RefreshLoan()
                            TableLayout_Enable()
                            Me.Cursor = Cursors.Default
                            MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)
                        Else
                            CheckBoxPosted.Checked = True
                        End If
                    End If
                End If

            Else 'POSTED

                If MsgBox("Do you want to POST this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' The amortization is recalculated first, and the loan is only posted if
                    ' Check_Amort_LoanID then finds one for it; otherwise posting stops and the
                    ' Finally block resets the cursor.
                    CalculateAmortization()
                    If Check_Amort_LoanID(Loan_ID) = False Then
                        MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    End If

                    ' The same pattern as unposting: set the flag, save, and revert the checkbox
                    ' if SaveDataTable reports failure.
                    CheckBoxPosted.Checked = True
                    If SaveDataTable() = True Then
                        RefreshLoan()
                        TableLayout_Enable()
                        Me.Cursor = Cursors.Default
                        MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxPosted.Checked = False
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception is shown as a plain message box; the checkbox keeps whatever state it
            ' had when the exception was raised.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Every click on the posted checkbox goes through PostTran, which performs the permission
    ''' checks and the save.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

#End Region


End Class
