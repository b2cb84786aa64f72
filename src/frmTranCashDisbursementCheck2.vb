' Declares the fields behind a Windows form for cash disbursements paid by check, and releases its
' designer components when the form is disposed. The controls include grid columns for check rows
' and for detail rows with client, ledger, debit and credit columns. MySQL access is held as sets
' of three: a MySqlDataAdapter, a DataSet and a BindingSource for each data source. Further fields
' keep references to selection, printing and helper forms, a rights flag, client information and
' the text used for audit trail entries. Every field here starts as Nothing, False or 0 until code
' assigns it.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranCashDisbursementCheck2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still disposes itself even if disposing the
        ' component container throws.
        Try
            ' The disposing flag is False on the finalizer path, so the container is touched only
            ' during an explicit Dispose call. The Nothing check covers a form whose designer
            ' created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs after the container has been cleaned up, so the base class releases its own
            ' resources last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets handlers attach through Handles clauses. Reassigning one of
    ''' these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ToolStripButtonEditGL As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonReplenishment As System.Windows.Forms.Button
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBatchLoan As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonCancelCheck As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Among these grid columns, cancelled is the only check box column. Every other column shown
    ''' here is a text box column.
    ''' </summary>
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maker As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cancelled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents deposited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_deposited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_cleared As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck_out As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank_our As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cleared As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    ''' <summary>
    ''' These text columns cover document numbers, client and ledger codes and names, debit and
    ''' credit amounts, and several id values.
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

    'MySql
    Dim myAdapterTran As MySqlDataAdapter
    ''' <summary>
    ''' At class level, Dim declares a private field. Each adapter, data set and binding source is a
    ''' separate instance, so filling or clearing one set leaves the others alone.
    ''' </summary>
    Dim myDataSetTran As DataSet
    Dim myBindingSourceTran As BindingSource

    Dim myAdapterTranDet As MySqlDataAdapter
    Dim myDataSetTranDet As DataSet
    Dim myBindingSourceTranDet As BindingSource

    ''' <summary>
    ''' The batch set is held apart from the single-transaction set, so each keeps its own rows.
    ''' </summary>
    Dim myAdapterTranBatch As MySqlDataAdapter
    Dim myDataSetTranBatch As DataSet
    Dim myBindingSourceTranBatch As BindingSource

    Dim myAdapterTranDetBatch As MySqlDataAdapter
    Dim myDataSetTranDetBatch As DataSet
    Dim myBindingSourceTranDetBatch As BindingSource

    Dim myAdapterCheck As MySqlDataAdapter
    Dim myDataSetCheck As DataSet
    Dim myBindingSourceCheck As BindingSource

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
    ''' DocType_ID is a String, so it is Nothing until assigned. IDTran is an Integer and starts at
    ''' 0.
    ''' </summary>
    Dim DocType_ID As String
    Dim IDTran As Integer

    'Root Module Forms
    Private fSelectLoanPostedRelease As frmSelectLoanPostedRelease
    ''' <summary>
    ''' Each child-form field stays Nothing until an instance is assigned to it.
    ''' </summary>
    Private fSelectLoanNewRelease As frmSelectLoanNewRelease
    Private fSelectAccountRegister As frmSelectAccountRegister
    Private fSelectClient As frmSelectClientNoClosed
    Private fSelectGL As frmSelectGL_All
    Private fSelectBank As frmSelectBankCompany
    Private fSelectCheckNumber As frmSelectCheckNumber
    Private fSelectDocumentUnused As frmSelectDocumentUnused
    Private fSelectStartingNumber As frmSelectStartingNumber
    Private fSelectDocumentUsed As frmSelectDocumentUsed
    Private fPrintingCheck As frmPrintingCustomCheck
    Private fPrintingCustomCV As frmPrintingCustomCV
    Private fPrintingCustomCV_WD As frmPrintingCustomCV_WD
    Private fItemExplanation As frmItemExplanation
    Private fPettyCashFund As frmPettyCashFund
    Private fBatchLoans As frmBatchLoans
    ''' <summary>
    ''' This field and fSelectDocumentUsed have the same form type but are separate references, so
    ''' each can hold a different instance.
    ''' </summary>
    Private fSelectBatchLoans As frmSelectDocumentUsed

    ''' <summary>
    ''' Held as a String, so it is Nothing until assigned rather than an empty value.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String
    'checking of rights and values
    Private AddRight As Boolean

    'Client Information
    Dim Client_INFO As ModuleStructures.CLIENT_INFO

    'Audit Trail
    Dim audit_activity As String
    ''' <summary>
    ''' These audit strings start as Nothing and hold the activity, text, document date and
    ''' reference for an audit entry.
    ''' </summary>
    Dim audit_str As String
    Dim audit_doc_date As String
    Dim audit_reference As String

End Class
