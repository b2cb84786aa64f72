' Handles key filtering, live reformatting, focus-loss formatting and the required-value check for
' two numeric boxes: an interest rate shown with ten decimals and an amortization shown with two.
' Each KeyPress handler sets the shared decimal_point flag, and the next TextChanged in either box
' reads it. Because both boxes write the same field, the last key pressed in either box decides
' whether the next text change is reformatted. Validating stops focus from leaving either box
' while it is empty.
Option Compare Text

Partial Public Class frmLoanApplication_NORVEVIA
    Inherits System.Windows.Forms.Form

    Private Sub TextBoxInterestRateDefined_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRateDefined.KeyPress
        Try
            ' KeyPress runs before the character is inserted. Only digits, backspace (8) and
            ' period (46) get through, and any other key is blanked out.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = ""
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRateDefined.Text, ".") <> 0 Then e.KeyChar = ""  'only one decimal point allowed
                ' When the box already holds more than ten characters, the last ten are selected,
                ' so an accepted point replaces them.
                Dim decimal_place As Integer = 10
                If TextBoxInterestRateDefined.Text.Length > decimal_place Then
                    TextBoxInterestRateDefined.SelectionStart = TextBoxInterestRateDefined.Text.Length - decimal_place
                    TextBoxInterestRateDefined.SelectionLength = decimal_place
                End If
            End If
            ' InStr is 1-based and returns 0 when there is no point, while SelectionStart is
            ' 0-based. So for "12.5" the point gives 3, and a caret at 0, 1 or 2 (before or at the
            ' point) sets False. With no point, no position is below 0, so the flag is True.
            Dim decimal_point_ As Integer = InStr(TextBoxInterestRateDefined.Text, ".")
            Dim position As Integer = TextBoxInterestRateDefined.SelectionStart
            If position < decimal_point_ Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxInterestRateDefined_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxInterestRateDefined.LostFocus
        If IsNumeric(TextBoxInterestRateDefined.Text) Then
            ' FormatNumber keeps a leading zero and puts negatives in parentheses, so ".5" becomes
            ' "0.5000000000".
            TextBoxInterestRateDefined.Text = FormatNumber(CDbl(TextBoxInterestRateDefined.Text), 10, True, True)
        End If
    End Sub

    Private Sub TextBoxInterestRateDefined_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxInterestRateDefined.TextChanged
        Try
            If Len(TextBoxInterestRateDefined.Text) > 0 Then
                If decimal_point = False Then
                    Dim decimal_place As Integer = 10
                    ' Runs only when the last key press left the caret at or before the decimal
                    ' point. Text that CDbl cannot parse, such as a lone ".", raises an error that
                    ' is caught and shown in a message box.
                    TextBoxInterestRateDefined.Text = FormatNumber(CDbl(TextBoxInterestRateDefined.Text), decimal_place, True, True)
                    ' Length minus eleven is the index of the decimal point, so the caret sits
                    ' just before it. For example, "1.0000000000" gives 12 - 11 = 1.
                    TextBoxInterestRateDefined.SelectionStart = TextBoxInterestRateDefined.Text.Length - (decimal_place + 1)
                    TextBoxInterestRateDefined.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxInterestRateDefined_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxInterestRateDefined.Validating
        ' Cancelling keeps focus in the box until some text is entered.
        If TextBoxInterestRateDefined.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the interest-rate box, with two decimal places instead of ten.
    ''' </summary>
    Private Sub TextBoxAmortizationDefined_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAmortizationDefined.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = ""
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxAmortizationDefined.Text, ".") <> 0 Then e.KeyChar = ""  'only one decimal point allowed
                Dim decimal_place As Integer = 2
                If TextBoxAmortizationDefined.Text.Length > decimal_place Then
                    TextBoxAmortizationDefined.SelectionStart = TextBoxAmortizationDefined.Text.Length - decimal_place
                    TextBoxAmortizationDefined.SelectionLength = decimal_place
                End If
            End If
            Dim decimal_point_ As Integer = InStr(TextBoxAmortizationDefined.Text, ".")
            Dim position As Integer = TextBoxAmortizationDefined.SelectionStart
            ' Sets the same shared flag the interest-rate box uses.
            If position < decimal_point_ Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxAmortizationDefined_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAmortizationDefined.LostFocus
        If IsNumeric(TextBoxAmortizationDefined.Text) Then
            ' With two decimals, "7" becomes "7.00".
            TextBoxAmortizationDefined.Text = FormatNumber(CDbl(TextBoxAmortizationDefined.Text), 2, True, True)
        End If
    End Sub

    Private Sub TextBoxAmortizationDefined_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAmortizationDefined.TextChanged
        Try
            If Len(TextBoxAmortizationDefined.Text) > 0 Then
                If decimal_point = False Then
                    Dim decimal_place As Integer = 2
                    TextBoxAmortizationDefined.Text = FormatNumber(CDbl(TextBoxAmortizationDefined.Text), decimal_place, True, True)
                    ' For "1,234.50", 8 - 3 = 5, which puts the caret before the point.
                    TextBoxAmortizationDefined.SelectionStart = TextBoxAmortizationDefined.Text.Length - (decimal_place + 1)
                    TextBoxAmortizationDefined.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxAmortizationDefined_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxAmortizationDefined.Validating
        ' An empty amortization box cannot lose focus.
        If TextBoxAmortizationDefined.Text = "" Then
            e.Cancel = True
        End If
    End Sub

End Class
