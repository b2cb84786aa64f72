' Declares the controls of a Windows Forms window and releases its component container on
' disposal. The controls are a text box, a delete button, a data grid's text and check box
' columns, and a binding navigator toolbar with its items. The MySQL client namespace is imported
' for the rest of the class.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPatRefComputationNoReference
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only a disposing call releases the container. A finalizer call passes False, and
            ' managed components must not be touched then. A Nothing container means no components
            ' were ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base form release its handle and child controls even if disposing
            ' the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents TextBoxDlqItems As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents reference1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These three check box columns show a true or false value per row as a tick.
    ''' </summary>
    Friend WithEvents excluded As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dlq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents patref As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents average As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' mon1 through mon12 are twelve numbered text columns. Their order here matches their order
    ''' among the fields.
    ''' </summary>
    Friend WithEvents mon1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mon12 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Four id-named text columns follow, and dividend ends the column list.
    ''' </summary>
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iddividend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dividend As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The navigator's buttons move the current position of its binding source to the first,
    ''' previous, next or last row. The count label and position text box show where that position
    ''' sits.
    ''' </summary>
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton

End Class
