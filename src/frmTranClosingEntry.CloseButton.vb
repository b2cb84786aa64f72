Imports MySql.Data.MySqlClient
Partial Public Class frmTranClosingEntry
    Inherits System.Windows.Forms.Form

#Region "FORM CLOSING"
    ''' <summary>
    ''' Me.Close raises FormClosing, so the close button goes through the same unsaved-changes check
    ''' as closing the window.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' This is the form's FormClosing handler, and e is not passed on, so CheckforChanges cannot
    ''' set e.Cancel through it. Any check for unsaved changes here runs while the window is already
    ''' closing.
    ''' </summary>
    Private Sub frmTranCashCollection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'check if there are changes that need to be saved
        CheckforChanges()

    End Sub
#End Region

End Class
