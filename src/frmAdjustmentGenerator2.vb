' Form part that takes a user id as any object, stores it as a string through CStr, and closes
' when Done is clicked.
Partial Public Class frmAdjustmentGenerator2
    Inherits System.Windows.Forms.Form

    Private WithEvents pd As Printing.PrintDocument

    Public WriteOnly Property In_UserId As Object
        Set(value As Object)
            IdUser = CStr(value)
        End Set
    End Property

    Private Sub btnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

End Class
