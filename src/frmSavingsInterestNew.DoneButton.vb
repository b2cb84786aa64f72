' Takes a user id from the caller, kept as text in IdUser, and closes the form when Done is
' clicked.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class frmSavingsInterestNew
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property In_UserId As Object
        Set(ByVal value As Object)
            ' CStr converts whatever object is passed in into text.
            IdUser = CStr(value)
        End Set
    End Property
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

End Class
