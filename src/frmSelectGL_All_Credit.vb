''' <summary>
''' Credit Account Setup: the credit-side accounts that are not yet subsidiary, to be made client accounts.
''' </summary>
Public Class frmSelectGL_All_Credit
    Inherits frmSelectGL

    Public Sub New()
        MyBase.New()
        Me.Text = "Select GL Account - Credit"
        LabelTitle.Text = Me.Text
    End Sub

    Protected Overrides Function ListFilter() As String
        Return "AND IFNULL(debit,0)=0 AND IFNULL(subsidiary,0)=0 "
    End Function

End Class
