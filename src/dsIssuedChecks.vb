Partial Public Class dsIssuedChecks
    Partial Class IssuedChecksDataTable

    End Class

End Class
