Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranCashDisbursementCheck
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is Nothing when the designer placed no non-visual components on the
            ' form, and it is only touched on an explicit Dispose, never from the finalizer path
            ' where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form still disposes itself even when disposing the
            ' component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripButtonClient As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButtonF1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHotKeys As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelSeparationLine As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButtonRemoveRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonPrintDocCustom As System.Windows.Forms.Button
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
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonPrintWD As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonItemExplanation As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxShowBatchCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripButtonEditGL As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonReplenishment As System.Windows.Forms.Button
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBatchLoan As System.Windows.Forms.Button

#Region "Variables"
    'Transaction

    'Transaction Details

    'Transaction Batch

    'Transaction Details Batch

    'Checks

    'Explanation
    'Users
    'document number used

    'TID

    'TO SELECT LOAN
    'TO SELECT FOR ACCOUNT REGISTER
    'TO SELECT FOR CLIENT
    'TO SELECT FOR GL
    'TO SELECT FOR BANK
    'TO SELECT FOR CHECK NUMBER
    'select unused documents
    'select starting number
    'select document used
    'Printing Custom Check

    'Printing Custom CV NO WD
    'Printing Custom CV  WD

    'batch explanation

#End Region

#Region "Variables"
    ''' <summary>
    ''' This is a String and is Nothing until assigned.
    ''' </summary>
    Private StartingNumber_iddoc_num As String

#End Region
    Private Client_INFO As ModuleStructures.CLIENT_INFO

End Class
