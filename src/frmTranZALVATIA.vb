' Declares the form's controls, grid columns and data-access state, and releases the form's
' component container when the form is disposed. Five groups of a MySQL adapter, a DataSet and a
' BindingSource are kept side by side, and several selection and printing forms are created along
' with this form. Scalar fields for document type, collector, transaction id, add permission and
' audit text start at their type defaults until other code assigns them. Dispose frees the
' container first and then always hands off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranZALVATIA
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These twenty-one numbered text columns, 9 through 29, are declared WithEvents, so any
    ''' handler bound with a Handles clause follows the field if a new column object is assigned to
    ''' it.
    ''' </summary>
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
    ''' <summary>
    ''' Controls are Friend, so code elsewhere in the same assembly can reach them directly, not
    ''' only code in this class.
    ''' </summary>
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
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    ''' <summary>
    ''' These sixteen grid columns are named after field names such as doc_num_loan, gl4_code,
    ''' debit, credit and the id-prefixed keys, kept as they stand.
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
    ''' Each adapter is declared without New, so it stays Nothing until assigned, while its DataSet
    ''' and BindingSource already exist as soon as the form is constructed.
    ''' </summary>
    Private myAdapterTran As MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' Because these are created with New at construction, each DataSet starts empty rather than
    ''' Nothing.
    ''' </summary>
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' This second adapter, DataSet and BindingSource group is separate from the first, so each
    ''' group holds its own tables and binding position.
    ''' </summary>
    Private myAdapterTranDet As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource


    ''' <summary>
    ''' This group and the two below follow the same pattern of one adapter, one DataSet and one
    ''' BindingSource per query.
    ''' </summary>
    Private myAdapterExp As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetExp As New DataSet
    Private myBindingSourceExp As New BindingSource

    Private myAdapterUsers As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetUsers As New DataSet
    Private myBindingSourceUsers As New BindingSource

    Private myAdapterDocNumUsed As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetDocNumUsed As New DataSet
    Private myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' As an Integer, CollectorID starts at 0 and IDTran also starts at 0 until assigned, while
    ''' DocType_ID starts as Nothing.
    ''' </summary>
    Private DocType_ID As String
    Private CollectorID As Integer
    Private IDTran As Integer

    ''' <summary>
    ''' Each helper form below is instantiated once, when this form is constructed, and keeps that
    ''' same instance unless the field is reassigned.
    ''' </summary>
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectClient As New frmSelectClientNoClosed
    Private fSelectGL As New frmSelectGL_All
    Private fSelectBank As New frmSelectBank
    Private fSelectBankBranch As New frmSelectBankBranch
    Private fSelectDocumentUnused As New frmSelectDocumentUnused

    Private fSelectStartingNumber As New frmSelectStartingNumber
    ''' <summary>
    ''' As a String field, this value is Nothing until code assigns it.
    ''' </summary>
    Private StartingNumber_iddoc_num As String
    Private fSelectDocumentUsed As New frmSelectDocumentUsed

    ''' <summary>
    ''' The printing form, the loan selection form and the explanation form are also built eagerly
    ''' together with this form.
    ''' </summary>
    Private fPrintingCustomJV As New frmPrintingCustomZALVATIA
    Private fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Private fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' As a Boolean, AddRight is False until something sets it.
    ''' </summary>
    Private AddRight As Boolean
    ''' <summary>
    ''' These four audit strings start as Nothing.
    ''' </summary>
    Private audit_activity As String
    Private audit_str As String
    Private audit_doc_date As String
    Private audit_reference As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees that base disposal runs even if disposing the container
        ' throws.
        Try
            ' The container is disposed only on the explicit disposing path, and only when it
            ' exists, which avoids a null reference on forms that never created one. The fields
            ' declared above are not released by this method.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag through lets the base Form finish its own cleanup for
            ' whichever path was taken.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
