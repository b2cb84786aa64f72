''' <summary>
''' Account Register: the client (subsidiary) accounts a register entry can be opened on.
''' </summary>
Public Class frmSelectAccountSubsidiary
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
