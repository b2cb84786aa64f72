''' <summary>
''' Licence key entry of Unposted Transaction (frmTransactionCheckUnPosted). The key typed in is
''' kept only when Check_License_Key_UnpostedTransaction accepts it; any other key is refused.
''' </summary>
Public Class frmLicensekeyUnpostedTransaction
    Inherits frmLicensekeyWithdrawalHoldOut

    Public Sub New()
        MyBase.New()
        LabelTitle.Text = "License Key - Unposted Transaction"
        Me.Text = "License Key - Unposted Transaction"
    End Sub

    Protected Overrides ReadOnly Property LicenseSetting() As String
        Get
            Return "licensekey_unposted"
        End Get
    End Property

    Protected Overrides Function CheckLicenseKey() As Boolean
        Return Check_License_Key_UnpostedTransaction()
    End Function

End Class
