' Declares the controls and working state of a designer-generated Windows Forms window, and
' overrides Dispose to release the form's component container. The controls cover a data grid,
' month-end and posting date pickers, account register and interest expense combo boxes, rate and
' minimum balance text boxes, and radio buttons and check boxes for computation choices. Private
' fields hold MySQL adapters, data sets, binding sources, a reader and a command, plus printing
' objects and references to other selection forms. Dispose disposes the container before the base
' form, and the order is kept by a Try/Finally.
Imports MySql.Data.MySqlClient
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdjustmentGeneratorHome
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses, and replacing
    ''' a control re-binds those handlers to the new instance.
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
    Friend WithEvents ButtonRecipientMember As System.Windows.Forms.Button
    Friend WithEvents TextBoxRecipientMember As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmountWithdraw As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxDamayanOnly As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxHealthCare As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTransferMinimum As CheckBox
    Friend WithEvents CheckBoxDebit As CheckBox

    ''' <summary>
    ''' The savings adapter fills the typed data set dsSavingsInterest, and the savings binding
    ''' source can sit between that data and a bound control.
    ''' </summary>
    Private myAdapterSavings As MySqlDataAdapter
    Private myDataSetSavings As dsSavingsInterest
    Private myBindingSourceSavings As BindingSource

    ''' <summary>
    ''' The transaction adapter works with a plain untyped DataSet, unlike the typed savings set
    ''' above.
    ''' </summary>
    Private myAdapterTran As MySqlDataAdapter
    Private myDataSetTran As DataSet
    Private myBindingSourceTran As BindingSource

    ''' <summary>
    ''' Document type and number identifiers are kept as strings, so they can be passed into query
    ''' text or parameters without conversion.
    ''' </summary>
    Private myDocTypeId As String
    Private myDocNumId As String
    Private id As String

    Private myData As DataTable
    Private myDataFunction As DataTable
    Private myAdapter As MySqlDataAdapter

    ''' <summary>
    ''' With MySQL Connector, an open MySqlDataReader keeps its connection busy, so it must be
    ''' closed before that connection runs another command.
    ''' </summary>
    Private myReader As MySqlDataReader
    Private myCommand As MySqlCommand

    ''' <summary>
    ''' A StreamReader over a report file holds the file open until it is closed or disposed.
    ''' </summary>
    Private printFont As Font
    Private streamToPrint As StreamReader

    Private dlgPrintPreview As PrintPreviewDialog
    Private dlgPrint As PrintDialog

    Private ReportFile As String

    Private WithEvents pd As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Page counter for printing; it needs resetting before each new print job or page numbering
    ''' carries over from the previous run.
    ''' </summary>
    Private m_PagesPrinted As Integer
    Private _Spaces As Integer

    Private HeaderLine2 As Boolean

    ''' <summary>
    ''' References to other forms stay Nothing until assigned, so each must be created before use.
    ''' </summary>
    Private fSelectClient As frmSelectClient
    Private fSelectDocumentUnused As frmSelectDocumentUnused
    Private fSelectStartingNumber As frmSelectStartingNumber

    ''' <summary>
    ''' Identifier values are held as strings rather than numbers.
    ''' </summary>
    Private DocType_ID As String
    Private Client_ID As String
    Private IdUser As String
    ''' <summary>
    ''' These arrays start as Nothing, and indexing one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private idClusterArray() As String
    Private idGroupArray() As String
    Private idAccountArray() As String
    Private idInterestExpenseArray() As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose runs even if disposing the component container
        ' throws.
        Try
            ' disposing is False when Dispose is reached from the finalizer, where managed objects
            ' must not be touched. components stays Nothing when the designer created no
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
