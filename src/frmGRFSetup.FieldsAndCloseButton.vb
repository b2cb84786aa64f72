' Holds the form's shared MySQL data objects, project arrays and flags, and closes the form when
' its close button is clicked.
Imports MySql.Data.MySqlClient

Partial Public Class frmGRFSetup
    Inherits System.Windows.Forms.Form

    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myTable As New DataTable
    Private myBindingSource As New BindingSource
    Private myCommand As New MySqlCommand
    ''' <summary>
    ''' VB treats 10 as the upper index, so each array holds 11 elements, indices 0 through 10.
    ''' </summary>
    Private project_name_array(10) As Object
    Private project_id_array(10) As Object
    Private loaded As Boolean = False
    Private AddRight As Boolean = False
    Private fSelectGL_All As New frmSelectGL

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
