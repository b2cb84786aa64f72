''' <summary>
''' Licence key entry of Withdrawal - Hold-Out. The key typed in is stored in the setting that
''' ModuleVariable's check reads, and the check is run again: OK only when that check passes;
''' otherwise the previous setting is put back and the dialog stays open. The screens built on this
''' one (frmLicensekeyORReprint, frmLicensekeyWithdrawalIndividualHoldOut) name their own
''' setting and check.
''' </summary>
Public Class frmLicensekeyWithdrawalHoldOut

    Protected Overridable ReadOnly Property LicenseSetting() As String
        Get
            Return "licensekey_withdrawalholdout"
        End Get
    End Property

    Protected Overridable Function CheckLicenseKey() As Boolean
        Return Check_License_Key_WithdrawalHoldOut()
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActivate.Click
        Dim key As String = Trim(TextBoxLicenseKey.Text)
        If key = "" Then
            MsgBox("Enter the License Key.", MsgBoxStyle.Exclamation, Me.Text)
            TextBoxLicenseKey.Focus()
            Exit Sub
        End If
        Dim previous_key As String = GetVariableValues(LicenseSetting)
        If SetVariableValues(LicenseSetting, key) = False Then Exit Sub
        If CheckLicenseKey() Then
            MsgBox("License Key accepted.", MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            SetVariableValues(LicenseSetting, If(previous_key, ""))
            MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation, Me.Text)
            TextBoxLicenseKey.SelectAll()
            TextBoxLicenseKey.Focus()
        End If
    End Sub

End Class
