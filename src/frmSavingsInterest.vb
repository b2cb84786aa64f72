' Declares the designer-side half of a partial Windows Forms form that lays out a data grid, date
' pickers, combo boxes, radio buttons, totals labels, a progress bar and action buttons, and holds
' the form's private state. That state groups into MySQL adapters with matching data sets and
' binding sources, general query objects, printing objects, string-array and audit-text fields.
' Dispose releases the designer component container before handing off to the base form. Every
' field starts at its default (Nothing or zero) until other code assigns it.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSavingsInterest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' disposing is True only on an explicit Dispose call; on the finalizer path managed
            ' components may already be finalized, so they are left alone, and a form with no
            ' designer components leaves components as Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base class tears down its window handle and child controls after
            ' the container is released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this control's events; each reassignment of the
    ''' field rewires those handlers to the new instance.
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

    ''' <summary>
    ''' Savings and transaction data each get their own adapter, data set and binding source, so the
    ''' two result sets can be filled and bound independently; the savings set uses the
    ''' dsSavingsInterest type, while the transaction set is a plain DataSet.
    ''' </summary>
    Private myAdapterSavings As MySqlDataAdapter
    Private myDataSetSavings As dsSavingsInterest
    Private myBindingSourceSavings As BindingSource
    Private myAdapterTran As MySqlDataAdapter
    Private myDataSetTran As DataSet
    Private myBindingSourceTran As BindingSource
    Private myDocTypeId As String
    Private myDocNumId As String
    Private id As String
    Private myData As DataTable
    Private myDataFunction As DataTable
    ''' <summary>
    ''' Shared query objects; unlike the suffixed trios above, these are not tied to one result set.
    ''' </summary>
    Private myAdapter As MySqlDataAdapter
    Private myReader As MySqlDataReader
    Private myCommand As MySqlCommand
    Private printFont As Font
    Private streamToPrint As StreamReader
    Private dlgPrintPreview As PrintPreviewDialog
    Private dlgPrint As PrintDialog
    Private ReportFile As String
    ''' <summary>
    ''' Integer field, so the page count starts at 0 for each new form instance.
    ''' </summary>
    Private m_PagesPrinted As Integer
    Private _Spaces As Integer
    Private HeaderLine2 As Boolean
    Private fSelectDocumentUnused As frmSelectDocumentUnused2

    ''' <summary>
    ''' Dim at class level declares a Private field, the same access as the Private declarations
    ''' above.
    ''' </summary>
    Dim DocType_ID As String
    Dim IdUser As String

    ''' <summary>
    ''' Declared without bounds, these arrays stay Nothing until assigned or ReDim'd, so indexing or
    ''' reading Length before then throws a NullReferenceException.
    ''' </summary>
    Dim idClusterArray() As String
    Dim idGroupArray() As String
    Dim idAccountArray() As String
    Dim idInterestExpenseArray() As String

    ''' <summary>
    ''' These audit strings are Nothing, not empty, until set, so string comparisons and
    ''' concatenations must allow for that.
    ''' </summary>
    Dim audit_activity As String
    Dim audit_str As String
    Dim audit_doc_date As String
    Dim audit_reference As String

End Class
