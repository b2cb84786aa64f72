' Declares the controls and working state of a Windows Forms window built as a designer-generated
' partial class, and frees its component container when the form is disposed. The controls are a
' grid, date pickers, combo boxes, radio buttons, text boxes, labels, buttons, group boxes and
' layout panels, each held as a Friend WithEvents field. Beside them sit MySQL adapter, reader and
' command fields, datasets with binding sources, printing objects, string arrays and audit text.
' All of this is instance state that lasts as long as the form. Dispose releases the container
' first, then always hands off to the base form.
Imports MySql.Data.MySqlClient
Imports System.Data

Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSavingsInterestNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses, and
    ''' Friend access lets code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTotalSavingsCurrentBalance As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNumberItems As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents dtMonthEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents cboAccountRegister As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblTotalAverage As System.Windows.Forms.Label
    Friend WithEvents lblTotalInterestAverage As System.Windows.Forms.Label
    Friend WithEvents lblTotalLowest As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtInterestPerAnnum As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalLowestInterest As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMinimumBalanceToCompute As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkComputeDormant As System.Windows.Forms.CheckBox
    Friend WithEvents btnPostInterest As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtPostingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDocNumber As System.Windows.Forms.Label
    Friend WithEvents btnSelectDocument As System.Windows.Forms.Button
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents rbLowestBalance As System.Windows.Forms.RadioButton
    Friend WithEvents rbAverageDailyBalance As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboInterestExpense As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblADBItems As System.Windows.Forms.Label
    Friend WithEvents lblLowestItems As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblDormantItems As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButtonCode As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonName As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonQuarterly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6Month As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSavingsDeposit As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonClear1 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear3 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear2 As System.Windows.Forms.Button

    ''' <summary>
    ''' The adapter, typed dataset and binding source form a chain in which the adapter fills the
    ''' dataset and the binding source presents it to bound controls. A plain Dim field is Private,
    ''' so only the dataset is visible to derived forms.
    ''' </summary>
    Dim myAdapterSavings As MySqlDataAdapter
    Protected myDataSetSavings As dsSavingsInterest
    Dim myBindingSourceSavings As BindingSource

    ''' <summary>
    ''' A second chain of the same shape, built on an untyped DataSet.
    ''' </summary>
    Dim myAdapterTran As MySqlDataAdapter
    Dim myDataSetTran As DataSet
    Dim myBindingSourceTran As BindingSource

    Dim myDocTypeId As String

    Dim myDocNumId As String

    ''' <summary>
    ''' Each of these holds one object at a time, so assigning a new command, reader or table
    ''' replaces the previous reference.
    ''' </summary>
    Dim id As String
    Dim myData As DataTable
    Dim myDataFunction As DataTable
    Dim myAdapter As MySqlDataAdapter
    Dim myReader As MySqlDataReader
    Dim myCommand As MySqlCommand
    Dim printFont As Font
    Dim streamToPrint As IO.StreamReader
    Dim dlgPrintPreview As PrintPreviewDialog
    Dim dlgPrint As PrintDialog
    Dim ReportFile As String

    ''' <summary>
    ''' If this field is given a new PrintDocument, any handlers bound with Handles clauses are
    ''' moved to the new instance.
    ''' </summary>
    Private WithEvents pd As PrintDocument
    ''' <summary>
    ''' Integer fields start at 0 and Boolean fields at False, so the counter and the flag begin
    ''' cleared for each new form instance.
    ''' </summary>
    Dim m_PagesPrinted As Integer
    Dim _Spaces As Integer
    Dim HeaderLine2 As Boolean

    Dim fSelectDocumentUnused As frmSelectDocumentUnused2

    Dim DocType_ID As String
    Dim IdUser As String

    'Audit Trail
    Dim idClusterArray() As String
    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until code assigns or ReDims
    ''' it.
    ''' </summary>
    Dim idGroupArray() As String
    Dim idAccountArray() As String
    Dim idInterestExpenseArray() As String

    ''' <summary>
    ''' String fields are Nothing, not empty, until code assigns them.
    ''' </summary>
    Dim audit_activity As String
    Dim audit_str As String
    Dim audit_doc_date As String
    Dim audit_reference As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base form's disposal even if releasing the container throws.
        Try
            ' The container is released only when disposing is True and the designer actually
            ' created it. When disposing is False, other managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base form follows the same rule for its
            ' own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
