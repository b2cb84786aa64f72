' Designer-generated half of a Windows Forms form that declares its controls: a text box, a delete
' button, a set of grid columns and a binding navigator with its toolbar items. Dispose releases
' the designer's component container before handing off to the base form, so anything added to
' components is freed together with the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPatRefComputation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its window and child controls
        ' even if disposing the component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True), not
            ' during finalization. The Nothing check covers a form whose designer never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base class can tell explicit disposal
            ' from finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields, and reassigning a field moves those
    ''' handlers to the new object.
    ''' </summary>
    Friend WithEvents TextBoxDlqItems As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents reference1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Check box columns show Boolean cells, unlike the text box columns around them.
    ''' </summary>
    Friend WithEvents excluded As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dlq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents patref As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents average As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Twelve numbered text box columns, mon1 through mon12, follow the same pattern and differ
    ''' only by name.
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
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iddividend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dividend As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These fields hold the navigator and its toolbar items: a count label, first, previous, next
    ''' and last buttons, a position box and two separators.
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
