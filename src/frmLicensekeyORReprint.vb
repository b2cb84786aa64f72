''' <summary>
''' Licence key entry of Cash Collection - With Reprint (OR reprint).
''' </summary>
Public Class frmLicensekeyORReprint
    Inherits frmLicensekeyWithdrawalHoldOut

    Public Sub New()
        MyBase.New()
        LabelTitle.Text = "License Key - OR Reprint"
    End Sub

    Protected Overrides ReadOnly Property LicenseSetting() As String
        Get
            Return "licensekey_orreprint"
        End Get
    End Property

    Protected Overrides Function CheckLicenseKey() As Boolean
        Return Check_License_Key_ORReprint()
    End Function

End Class
