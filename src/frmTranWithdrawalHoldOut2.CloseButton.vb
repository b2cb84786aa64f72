' Closes the form from its close button and calls CheckforChanges whenever the form begins
' closing.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class frmTranWithdrawalHoldOut2
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Close raises FormClosing, so this button also goes through CheckforChanges below.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Handles the form's own FormClosing event, so any way of closing the form triggers it.
    ''' </summary>
    Private Sub frmTranCashCollection_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CheckforChanges()
    End Sub

End Class
