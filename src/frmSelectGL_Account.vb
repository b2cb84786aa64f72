''' <summary>
''' Savings, Share, Time Deposit and Withdrawal setups: the client (subsidiary) accounts set up by the Credit Account Setup.
''' </summary>
Public Class frmSelectGL_Account
    Inherits frmSelectGL

    Public Sub New()
        MyBase.New()
        Me.Text = "Select Account"
        LabelTitle.Text = Me.Text
    End Sub

    Protected Overrides Function ListFilter() As String
        Return "AND subsidiary='1' AND account='1' "
    End Function

End Class
