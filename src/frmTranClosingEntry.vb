' Declares the controls, data objects and form-level state of a Windows Forms form that reads and
' writes a MySQL database. Five adapter, DataSet and BindingSource groups give it separate data
' paths. A set of helper form instances stays alive for the life of this form. Plain fields hold
' the current document type, numeric ids, a starting-number id, a Boolean flag and audit text
' between event handlers. The Dispose override releases the designer's component container before
' the base form tears itself down.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranClosingEntry
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These grid columns carry only generated numbered names. Code that refers to them must use
    ''' these exact names, so renaming one in the designer breaks that code.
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
    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls with
    ''' Handles clauses. Replacing one of these fields at run time moves those handlers to the new
    ''' control.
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
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSummary As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the numbered columns above, these columns carry names of their own. Code can refer to
    ''' them by name, for example through the grid's Columns collection.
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
    ''' Dim at class scope makes these fields Private to this form's partial class, so other forms
    ''' cannot reach them. Each adapter, DataSet and BindingSource is created with the form.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    ''' <summary>
    ''' Each adapter has its own DataSet and BindingSource. Filling or clearing one group therefore
    ''' leaves the other four groups' tables and positions untouched.
    ''' </summary>
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' This is the second group, kept apart from the first so that two data sets can be loaded and
    ''' bound at the same time.
    ''' </summary>
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    ''' <summary>
    ''' This is the third data group. It follows the same pattern of one adapter feeding one DataSet
    ''' through one BindingSource.
    ''' </summary>
    Dim myAdapterExp As New MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource

    ''' <summary>
    ''' This is the fourth data group, again with its own adapter, DataSet and BindingSource.
    ''' </summary>
    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    ''' <summary>
    ''' This is the fifth data group. Its DataSet fills independently of the others.
    ''' </summary>
    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Until code assigns them, DocType_ID is Nothing while CollectorID and IDTran are 0. Code that
    ''' reads them before assignment sees those defaults.
    ''' </summary>
    Dim DocType_ID As String
    Dim CollectorID As Integer
    Dim IDTran As Integer
    ''' <summary>
    ''' Each selection form field holds one instance, created with the form and shown again each
    ''' time it is needed.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    ''' <summary>
    ''' Each selection form instance is shown again rather than rebuilt. Any values it holds from an
    ''' earlier showing stay in place until that form itself changes them.
    ''' </summary>
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    ''' <summary>
    ''' This field is declared as a String, unlike the Integer ids above. Until assigned, it is
    ''' Nothing rather than an empty string.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fPrintingCustomJV As New frmPrintingCustomJV
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Dim fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' AddRight is False until code sets it.
    ''' </summary>
    Dim AddRight As Boolean
    ''' <summary>
    ''' These four audit strings are Nothing until assigned. Code that joins them before assignment
    ''' works with Nothing, not with filled-in text.
    ''' </summary>
    Dim audit_activity As String
    Dim audit_str As String
    Dim audit_doc_date As String
    Dim audit_reference As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try and Finally make MyBase.Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are not touched. The components container is Nothing when nothing has been placed in
            ' it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its own window handle and child controls here. It must run
            ' last, after this form's own resources have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
