' Declares the designer-side half of a Windows Forms form: its input controls, a BindingNavigator
' with its toolbar items, the typed columns of a data grid, and the Dispose override. Every
' control field is Friend WithEvents, so handlers elsewhere in the partial class can attach
' through Handles clauses, and other code in the same assembly can reach the controls. Dispose
' releases the designer's components container first and then hands off to the base Form.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDividendComputation
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents NumericUpDownNumberMonths As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBoxClosedItems As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDlqItems As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents cboAccountRegister2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxShare2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each toolbar item of the BindingNavigator has its own field, so code can reach the count
    ''' label, the position box and each move button directly.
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
    Friend WithEvents reference1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' excluded, closed1 and dlq are check-box columns, so their cells show a tick box instead of
    ''' text; every other column is a text box column.
    ''' </summary>
    Friend WithEvents excluded As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dlq As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dividend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents average_share As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Twelve text columns follow, mon1 through mon12, all of the same type.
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
    Friend WithEvents patref As System.Windows.Forms.DataGridViewTextBoxColumn

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the components container
        ' throws, so the base form still releases its own resources.
        Try
            ' When disposing is False, the call comes from finalization and the managed container
            ' is left alone; the Nothing check stops Dispose from failing when the container was
            ' never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
