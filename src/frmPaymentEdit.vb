''' <summary>
''' A small dialog that edits one payment amount. The caller passes the current amount as text
''' through Payment_pass before showing the dialog. On Shown the text is placed in the box formatted
''' to two decimals, and the key filter limits typing to digits, backspace and one point. OK
''' converts the text to a Double that is read back through Payment_new_return, which the caller
''' should read only when the dialog returns OK.
''' </summary>
Public Class frmPaymentEdit

    Private Payment_new As Double
    Private Payment As String
    Public ReadOnly Property Payment_new_return
        Get
            Return Payment_new
        End Get
    End Property
    Public WriteOnly Property Payment_pass
        Set(ByVal Value)
            Payment = Value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Empty or unconvertible text is refused and the dialog stays open. Grouped text such as
        ' "1,234.50" converts when the locale uses those separators.
        Try
            Payment_new = CDbl(TextBoxNewPayment.Text)
        Catch ex As InvalidCastException
            TextBoxNewPayment.Focus()
            TextBoxNewPayment.SelectAll()
            Return
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextBoxNewPayment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNewPayment.KeyPress
        ' Any key other than a digit, backspace (8) or '.' (46) is blanked, and a second '.' is
        ' blanked by the check below.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNewPayment.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub
    Private Sub frmPaymentEdit_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBoxNewPayment.Text = Payment
        ' For example, "1234.5" shows as "1,234.50" in a locale with those separators; OK converts
        ' it back.
        TextBoxNewPayment.Text = FormatNumber_Now(TextBoxNewPayment.Text)
        TextBoxNewPayment.Focus()
        TextBoxNewPayment.SelectAll()
    End Sub
    Private Function FormatNumber_Now(ByVal num As String) As String
        Dim num_backup As String = num
        ' Empty text is returned unchanged because CDbl("") would throw.
        If num = "" Then
            Return num_backup
        Else
            ' The options give two decimals, a leading zero (".5" becomes "0.50") and parentheses
            ' around negatives.
            num = FormatNumber(CDbl(num), 2, TriState.True, TriState.True, TriState.UseDefault)
            Return num
        End If
    End Function

End Class
