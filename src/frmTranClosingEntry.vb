Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranClosingEntry
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonStartingNumber As System.Windows.Forms.Button
    Friend WithEvents TextBoxStartingNumber As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonClient As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonLoanReleased As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDifference As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButtonF1Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHotKeys As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonRemoveRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonPrintDocCustom As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonItemExplanation As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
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
    ''' Dim at class scope makes these fields Private to this form's partial class, so other forms
    ''' cannot reach them. Each adapter, DataSet and BindingSource is Nothing until assigned, so
    ''' code that can run before they are created must check for Nothing.
    ''' </summary>
    Dim myAdapterTran As MySqlDataAdapter
    Dim myDataSetTran As DataSet
    Dim myBindingSourceTran As BindingSource

    Dim myAdapterTranDet As MySqlDataAdapter
    Dim myDataSetTranDet As DataSet
    Dim myBindingSourceTranDet As BindingSource

    Dim myAdapterExp As MySqlDataAdapter
    Dim myDataSetExp As DataSet
    Dim myBindingSourceExp As BindingSource

    Dim myAdapterUsers As MySqlDataAdapter
    Dim myDataSetUsers As DataSet
    Dim myBindingSourceUsers As BindingSource

    Dim myAdapterDocNumUsed As MySqlDataAdapter
    Dim myDataSetDocNumUsed As DataSet
    Dim myBindingSourceDocNumUsed As BindingSource

    ''' <summary>
    ''' Until assigned, CollectorID and IDTran hold 0, and DocType_ID and StartingNumber_iddoc_num
    ''' hold Nothing. Code that reads them early therefore sees 0 and Nothing, not a missing-value
    ''' error.
    ''' </summary>
    Dim DocType_ID As String
    Dim CollectorID As Integer
    Dim IDTran As Integer
    ''' <summary>
    ''' Each selection form field holds at most one instance and is Nothing until one is created. A
    ''' disposed form is not set back to Nothing, so check IsDisposed before showing a kept instance
    ''' again.
    ''' </summary>
    Dim fSelectLoanPostedRelease As frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As frmSelectAccountRegister
    Dim fSelectClient As frmSelectClientNoClosed
    Dim fSelectGL As frmSelectGL_All
    Dim fSelectBank As frmSelectBank
    Dim fSelectBankBranch As frmSelectBankBranch
    Dim fSelectDocumentUnused As frmSelectDocumentUnused
    Dim fSelectStartingNumber As frmSelectStartingNumber
    Dim StartingNumber_iddoc_num As String
    Dim fSelectDocumentUsed As frmSelectDocumentUsed
    Dim fPrintingCustomJV As frmPrintingCustomJV
    Dim fSelectLoanNewRelease As frmSelectLoanNewRelease
    Dim fItemExplanation As frmItemExplanation

    ''' <summary>
    ''' AddRight starts False until assigned. The audit strings start as Nothing, not as empty text:
    ''' concatenating them with the ampersand operator yields empty text, but calling a String
    ''' member on them throws a NullReferenceException.
    ''' </summary>
    Dim AddRight As Boolean
    Dim audit_activity As String
    Dim audit_str As String
    Dim audit_doc_date As String
    Dim audit_reference As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form release its window handle and child controls even
        ' if disposing the component container throws.
        Try
            ' components stays Nothing when no designer component needed a container, so it is
            ' checked first. When disposing is False the call comes from finalization, and managed
            ' objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
