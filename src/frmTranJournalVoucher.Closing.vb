' Closes the journal voucher form from its Close button, and calls CheckforChanges whenever the
' form begins closing.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class frmTranJournalVoucher
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Me.Close raises FormClosing, so CheckforChanges also runs for this button.
        Me.Close()
    End Sub
    Private Sub frmTranCashCollection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub

End Class
