' Lets a caller hand this form a user id, and closes the form when its Done button is clicked.
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Partial Public Class frmSavingsInterest
    Inherits System.Windows.Forms.Form

#Region " Declarations "
    Private WithEvents pd As Printing.PrintDocument
#End Region
#Region "Properties"

#End Region
    ''' <summary>
    ''' Untyped and write-only, so callers can only store a value into IdUser through it, never read
    ''' it back.
    ''' </summary>
    Public WriteOnly Property In_UserId()
        Set(value)
            IdUser = value
        End Set
    End Property

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub
End Class
