''' <summary>
''' Open clients that hold a released, posted loan that is not closed or cancelled.
''' </summary>
Public Class frmSelectClient_Loan_Account
    Inherits frmSelectClientNoClosed

    Protected Overrides Function ClientFilter() As String
        Return "AND c.idclient IN (SELECT l.idclient FROM loan l WHERE l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0') "
    End Function

End Class
