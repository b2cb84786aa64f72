' Takes a user id from the caller as text in IdUser, and closes the form when Done is clicked.
Imports MySql.Data.MySqlClient

Partial Public Class frmSavingsInterest3
    Inherits System.Windows.Forms.Form


    Public WriteOnly Property In_UserId() As Object
        Set(ByVal value As Object)
            ' CStr turns any passed object, such as a numeric id, into its string form.
            IdUser = CStr(value)
        End Set
    End Property

    Private Sub btnDone_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

End Class
