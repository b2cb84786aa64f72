<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComputerRegistration4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the form's window handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched, so only a True call disposes the container. The container can
            ' also be Nothing when no component was registered in it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes these fields Private. Until they are assigned, the string is
    ''' Nothing and the integer is 0.
    ''' </summary>
    Dim valid_date_subs As String
    Dim valid_users As Integer

    ''' <summary>
    ''' The adapter, data set and binding source stay Nothing until they are assigned. Using any of
    ''' them before that raises a NullReferenceException.
    ''' </summary>
    Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSet As DataSet
    Dim myBindingSource As BindingSource
    ''' <summary>
    ''' This holds the frmCustomerRegistration3 instance of View Customer Info.
    ''' </summary>
    Dim fCustomerRegistration3 As New frmCustomerRegistration3

End Class
