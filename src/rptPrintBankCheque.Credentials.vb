Partial Public Class rptPrintBankCheque

    ' The credentials and the server/database the cheque report is given on Load.
    Private reportCredential As CustomReportCredentials
    Private server As String = My.Settings.Server
    Private db As String = gsDatabase

End Class
