' Partial form class that declares the form's toolbar button, checkbox, grid columns, text boxes,
' labels and buttons as WithEvents fields, holds a client-info record and a string per form
' instance, and releases its component container on dispose. WithEvents lets handlers bind to
' these controls through Handles clauses.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranCashCollectionReprint
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripButtonEditGL As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Grid column fields; as WithEvents fields, each column can raise events to handlers declared
    ''' with Handles on that field.
    ''' </summary>
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_ar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each action button is its own WithEvents field, so each click handler binds to its own
    ''' button.
    ''' </summary>
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonActivate As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button

    Private ClientInfo As ModuleStructures.CLIENT_INFO

    'Form.

    Private StartingNumber_iddoc_num As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only when
            ' the container exists; a finalizer call skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form finishes its own disposal even if disposing a
            ' component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
