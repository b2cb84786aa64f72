''' <summary>
''' The database user and password a report screen hands to its report (rptPrintBankCheque); the
''' Properties holder carries them before the credentials are made.
''' </summary>
Public Class CustomReportCredentials

    Public Class Properties
        Public username As String
        Public pwd As String
    End Class

    Private ReadOnly _userName As String
    Private ReadOnly _password As String

    Public Sub New(ByVal userName As String, ByVal password As String)
        _userName = userName
        _password = password
    End Sub

    Public ReadOnly Property UserName() As String
        Get
            Return _userName
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return _password
        End Get
    End Property

End Class
