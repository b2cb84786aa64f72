' Takes a user id from the caller as text and closes the form when Done is clicked.
Imports System.Drawing.Printing

Partial Public Class frmAdjustmentGenerator3
    Inherits System.Windows.Forms.Form

    Private WithEvents pd As PrintDocument

    Public WriteOnly Property In_UserId As Object
        Set(value As Object)
            ' CStr throws an InvalidCastException when the value cannot be converted to a string.
            IdUser = CStr(value)
        End Set
    End Property

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

End Class
