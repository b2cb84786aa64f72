''' <summary>
''' Debit Account Setup: the debit-side accounts that are not yet subsidiary, to be made client accounts.
''' </summary>
Public Class frmSelectGL_All_Debit
    Inherits frmSelectGL

    Public Sub New()
        MyBase.New()
        Me.Text = "Select GL Account - Debit"
        LabelTitle.Text = Me.Text
    End Sub

    Protected Overrides Function ListFilter() As String
        Return "AND debit='1' AND IFNULL(subsidiary,0)=0 "
    End Function

End Class
