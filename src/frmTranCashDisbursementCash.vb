' Designer-generated part of a partial Windows Form class. It declares the form's controls as
' fields and overrides Dispose. Dispose releases the designer's component container and then
' always hands off to the base Form. The Imports brings the MySql client namespace into scope for
' this part of the class.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranCashDisbursementCash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form's Dispose run even if disposing the component
        ' container throws, so base resources are released either way.
        Try
            ' Components are released only when disposing is True, which is an explicit Dispose
            ' call; on the finalizer path disposing is False and they are left alone. The Nothing
            ' check covers a container that was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base class make the same managed-versus-finalizer
            ' split.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events, and Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ToolStripButtonClient As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButtonF1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHotKeys As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelSeparationLine As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButtonRemoveRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComboBoxOtherCash As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintDocCustom As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonItemExplanation As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonPrintFund As System.Windows.Forms.Button
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    ''' <summary>
    ''' Each grid column is its own WithEvents field, so code can reference it directly instead of
    ''' only by index.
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

    ''' <summary>
    ''' This is a plain private field, not WithEvents, so no handlers attach to it. Being a String,
    ''' it holds Nothing until assigned.
    ''' </summary>
    Private StartingNumber_iddoc_num As String

End Class
