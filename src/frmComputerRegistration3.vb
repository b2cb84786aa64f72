Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmComputerRegistration3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

#Region "GLOBALS"
    ''' <summary>
    ''' These Private fields are visible to every partial file of frmComputerRegistration3 and live
    ''' as long as the form instance. The form's own Dispose override does not release them.
    ''' </summary>
    Private valid_date_subs As String
    Private valid_users As Integer
    Private myAdapter As MySqlDataAdapter
    Private myDataSet As DataSet
    Private myBindingSource As BindingSource
    ''' <summary>
    ''' This holds the frmCustomerRegistration3 instance owned by this form (View Customer Info).
    ''' </summary>
    Private fCustomerRegistration3 As New frmCustomerRegistration3
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form still releases its window handle and child
        ' controls, even if disposing the designer's component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' must not be touched. The components container can also be Nothing when the designer
            ' never needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run last and on both paths. Skipping it would leave the form's handle and
            ' controls undisposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
