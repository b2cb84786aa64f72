' Declares the checkboxes, text boxes, buttons, labels and text grid columns of a Windows Forms
' form, along with two private fields, and overrides Dispose so the form's component container is
' released before the base form cleans up.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxWithFines As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    ''' <summary>
    ''' Each grid column is a DataGridViewTextBoxColumn, so its cells show and edit their values as
    ''' text.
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

    'Dataset and Adapter used by form

    Private StartingNumber_iddoc_num As String

    ''' <summary>
    ''' Until it is assigned, this Date holds its default value, Date.MinValue.
    ''' </summary>
    Private SetDatePermission As Date

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, where managed objects must
            ' not be touched; the null check covers a form that never created a component
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
