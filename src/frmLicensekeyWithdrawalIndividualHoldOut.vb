''' <summary>
''' Licence key entry of the individual hold-out of Account Register - Hold-Out. Its check
''' (Check_License_Key_WithdrawalIndividualHoldOut) reads the setting licensekey_withdrawalholdout.
''' </summary>
Public Class frmLicensekeyWithdrawalIndividualHoldOut
    Inherits frmLicensekeyWithdrawalHoldOut

    Public Sub New()
        MyBase.New()
        LabelTitle.Text = "License Key - Individual Hold-Out"
    End Sub

    Protected Overrides Function CheckLicenseKey() As Boolean
        Return Check_License_Key_WithdrawalIndividualHoldOut()
    End Function

End Class
