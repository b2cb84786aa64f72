' Formats the loan form's numeric boxes, keeps the terms box at two decimals while the user types,
' derives the number of payments from the terms and payment mode, and posts or un-posts the loan.
' The terms KeyPress handler sets the shared decimal_point flag, and TextChanged reads it to
' decide whether to reformat. Validating and a payment-mode change both lead to
' Calculate_NumberPayment, which also depends on terms_type. A click on the posted checkbox runs
' PostTran, which saves through SaveDataTable and restores the checkbox when that save fails.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports System.Object
Imports System.ComponentModel

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each nonblank box is parsed with CDbl and rewritten with digit grouping and fixed decimals:
    ''' two for amounts, none for the payment count, four for rates. For example, 1234.5 becomes
    ''' 1,234.50 under a comma-grouping culture. Non-numeric text makes CDbl throw, so the boxes
    ''' after it stay unformatted and a message is shown.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            If TextBoxTotalLoanAmount.Text <> "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, True, True) 'decimal 
            If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, True, True) 'decimal 
            If TextBoxTerms.Text <> "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, True, True) 'decimal 
            If TextBoxNumberPayment.Text <> "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, True, True) 'decimal 
            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, True, True) 'decimal 
            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, True, True) 'decimal 
            If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, True, True) 'decimal 
            If TextBoxAmortization.Text <> "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, True, True) 'decimal
            If TextBoxPrincipal.Text <> "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, True, True) 'decimal
            If TextBoxInterest.Text <> "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, True, True) 'decimal
            If TextBoxServiceFee.Text <> "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, True, True) 'decimal
            If TextBoxSalary.Text <> "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, True, True) 'decimal
            If TextBoxPaySlipdeduction.Text <> "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, True, True) 'decimal
            If TextBoxPrincipalForward.Text <> "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, True, True) 'decimal
            If TextBoxInterestForward.Text <> "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, True, True) 'decimal
            If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, True, True) 'decimal
           
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

#Region "Format TextBoxTerms"

    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Dim i, len As Integer
        Try

            ' Any key other than a digit, backspace (8) or period (46) is blanked so it is not
            ' inserted.
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If
            ' A second period is blanked. When the text is longer than two characters, the last
            ' two are selected so the typed period replaces them: for "123" the selection starts
            ' at 1 with length 2, and the result is "1.".
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then  'check if decimal_Point already has a user input
                    e.KeyChar = ""
                End If
                Dim dot As Integer = 2
                If (TextBoxTerms.Text.Length > dot) Then    'when user input a decimal point at a length more than the dot
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - dot    'the decimal point will replace the dot position 
                    TextBoxTerms.SelectionLength = dot      'each decimal point replaced would reduce the total length
                End If
            End If

            ' len is the 1-based position of the first period, or 0 if there is none, while
            ' SelectionStart is 0-based. In "1.50" (len 2), a caret at 0 or 1 gives False and
            ' allows reformatting, and a caret at 2 gives True. Text with no period always gives
            ' True.
            len = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            i = TextBoxTerms.SelectionStart
            If i < len Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        ' Only numeric text is reformatted, so leaving the box with invalid text does not throw.
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, True, True) 'decimal
    End Sub

    ''' <summary>
    ''' When the caret is left of the period, the whole text is reformatted to two decimals and the
    ''' caret is placed just before the period. Typing 2 at the end of the integer part of
    ''' "1,500.00" gives "1,5002.00", which becomes "15,002.00" with the caret at 9 - 3 = 6. Empty
    ''' text is skipped because CDbl would throw on it.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            If Len(TextBoxTerms.Text) > 0 Then
                If Not decimal_point Then
                    Dim f2 As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), f2, True, True) 'decimal
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (f2 + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' An empty terms box cancels validation, which keeps focus in the box. Otherwise the payment
    ''' count is recomputed.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
            Return
        End If
        Call Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' Converts the term into a payment count for the selected mode. A year counts as 365 days, 12
    ''' months, 24 half-months or 52 weeks, and a month counts as 30 days or 4 weeks. For example,
    ''' MONTHLY with a YEAR term of 2.00 gives 24. Any mode or terms_type with no branch leaves
    ''' TextBoxNumberPayment unchanged.
    ''' </summary>
    Private Sub Calculate_NumberPayment()

        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    ' Math.Round on a Double rounds midpoints to even, so 0.5 years gives 182.5,
                    ' which becomes 182.
                    TextBoxNumberPayment.Text = Math.Round(CDbl(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                ElseIf terms_type = "DAY" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                End If

            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If

            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 24
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If

            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 52

                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If

            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 4
                Else
                    ' A MONTH term is divided by 3 and rounded, so 10 months gives 3 payments.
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
                    ' 18 months gives 1.5, which rounds to 2, while 30 months gives 2.5, which
                    ' also rounds to 2 because of round-half-to-even.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If

            Case "LUMPSUM"
                ' A lump sum is always one payment, whatever the term.
                TextBoxNumberPayment.Text = 1
        End Select

    End Sub

    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        ' This runs only when terms are present, because Calculate_NumberPayment converts the text
        ' with CDbl or Val.
        If TextBoxTerms.Text <> "" Then Call Calculate_NumberPayment()
    End Sub

#End Region

#Region "Posted"
    ''' <summary>
    ''' Posting needs admin status or AddRight, while un-posting needs admin status. A Loan_ID of
    ''' zero or less is treated as an unsaved loan.
    ''' </summary>
    Private Sub PostTran()
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Try
            If CheckBoxPosted.Checked Then  'already posted
                If Not gbAdminStatus Then Exit Sub
                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save work starts.
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' The checkbox is flipped before SaveDataTable and put back if it returns
                    ' False.
                    If SaveDataTable() Then
                        RefreshLoan()
                        TableLayout_Enable()
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxPosted.Checked = True
                    End If
                End If
            Else    'post
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Amortization is recalculated first, and the post goes ahead only if
                    ' Check_Amort_LoanID then reports one for Loan_ID.
                    Call CalculateAmortization()
                    If Not Check_Amort_LoanID(Loan_ID) Then
                        MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxPosted.Checked = True
                        If SaveDataTable() Then
                            RefreshLoan()
                            TableLayout_Enable()
                            Me.Cursor = Cursors.Default
                            MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                        Else
                            CheckBoxPosted.Checked = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' This restores the cursor on every path, including the no-amortization message, a
            ' declined prompt and exceptions.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click runs the full post or un-post flow, which decides the final state of the checkbox.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        Call PostTran()
    End Sub
#End Region


End Class
