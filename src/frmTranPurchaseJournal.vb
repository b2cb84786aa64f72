' Declares the shared state of a Windows Forms window that works against a MySQL database: the
' designer's disposal hook and its component container, Friend WithEvents fields for grid columns,
' text boxes, buttons and toolbar buttons, and five groups of adapter, DataSet and BindingSource
' objects. Each group is created by its field initializer when the form instance is constructed,
' so all of them exist before any event handler on the form can run. The form also holds one
' instance of each child selection and printing form, a few identifier and flag fields, and
' strings for audit text.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranPurchaseJournal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form disposal still runs even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components can be Nothing, so it is checked before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last, so the base class releases the form's own resources only after the
            ' contained components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and Friend exposes
    ''' them to other code in the same assembly; each numbered column is a separate object from the
    ''' named columns further down.
    ''' </summary>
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
    ''' <summary>
    ''' Each named column is its own field, so code can reach it directly through this reference
    ''' rather than by index or name lookup in the grid's column collection.
    ''' </summary>
    Friend WithEvents dr_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents po_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_ar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox

    ' Tran
    Private myAdapterTran As New MySqlDataAdapter
    ''' <summary>
    ''' New here means each adapter, DataSet and BindingSource starts empty but never Nothing, so
    ''' code can fill or bind them without a null check; the same holds for the four groups below.
    ''' </summary>
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    ' TranDet
    Private myAdapterTranDet As New MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource

    ' Explanation
    Private myAdapterExp As New MySqlDataAdapter
    Private myDataSetExp As New DataSet
    Private myBindingSourceExp As New BindingSource

    ' Logs
    Private myAdapterUsers As New MySqlDataAdapter
    Private myDataSetUsers As New DataSet
    Private myBindingSourceUsers As New BindingSource

    ' Document Number Used
    Private myAdapterDocNumUsed As New MySqlDataAdapter
    Private myDataSetDocNumUsed As New DataSet
    Private myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' These are not initialized: DocType_ID starts as Nothing and the two Integer fields start at
    ''' 0 until assigned.
    ''' </summary>
    Private DocType_ID As String
    Private CollectorID As Integer
    Private IDTran As Integer


    ' For Child Form
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    ''' <summary>
    ''' Each child form is constructed once along with this form, and the same instance stays in its
    ''' field for this form's lifetime unless the field is reassigned, so any state it holds carries
    ''' over between uses.
    ''' </summary>
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectClient As New frmSelectClientNoClosed
    Private fSelectGL As New frmSelectGL_All
    Private fSelectBank As New frmSelectBank
    Private fSelectBankBranch As New frmSelectBankBranch
    Private fSelectDocumentUnused As New frmSelectDocumentUnused
    Private fSelectStartingNumber As New frmSelectStartingNumber
    ''' <summary>
    ''' Unlike the form fields around it, this is a plain string, and it starts as Nothing.
    ''' </summary>
    Private StartingNumber_iddoc_num As String
    Private fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fPrintingCustomJV As New frmPrintingCustomJV
    Private fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Private fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' Defaults to False until assigned.
    ''' </summary>
    Private AddRight As Boolean

    'Audit Trail
    Dim audit_activity As String
    ''' <summary>
    ''' Dim at class level declares Private fields, so these audit strings are shared by all methods
    ''' of this form and start as Nothing.
    ''' </summary>
    Dim audit_str As String
    Dim audit_doc_date As String
    Dim audit_reference As String

End Class
