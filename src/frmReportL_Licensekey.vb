''' <summary>
''' Licence key entry of the licensed reports of the Report menu (Loan Monitoring, Account Balance
''' with Gender, Accounts Receivable Analysis with Address, Client List - All Fields, Member Ledger
''' Printing). The caller names the setting and the check that reads it; OK only when that check
''' passes with the key typed in (frmLicensekeyWithdrawalHoldOut).
''' </summary>
Public Class frmReportL_Licensekey
    Inherits frmLicensekeyWithdrawalHoldOut

    Private m_setting As String
    Private m_check As Func(Of Boolean)

    Public Sub New(ByVal report_name As String, ByVal setting As String, ByVal check As Func(Of Boolean))
        MyBase.New()
        m_setting = setting
        m_check = check
        LabelTitle.Text = "License Key - " & report_name
    End Sub

    Protected Overrides ReadOnly Property LicenseSetting() As String
        Get
            Return m_setting
        End Get
    End Property

    Protected Overrides Function CheckLicenseKey() As Boolean
        Return m_check()
    End Function

    ''' <summary>
    ''' True when the report's licence check passes, or when the key entered in this dialog makes it
    ''' pass. Otherwise tells the user the report needs a licence key and returns False.
    ''' </summary>
    Public Shared Function Licensed(ByVal report_name As String, ByVal setting As String, ByVal check As Func(Of Boolean)) As Boolean
        If check() Then Return True
        Dim frm As New frmReportL_Licensekey(report_name, setting, check)
        Dim ok As Boolean = (frm.ShowDialog() = DialogResult.OK)
        frm.Dispose()
        If Not ok Then MsgBox("License Key Required.", MsgBoxStyle.Exclamation, report_name)
        Return ok
    End Function

End Class
