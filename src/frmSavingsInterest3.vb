' Declares the designer-side controls and the form-level state of a Windows Forms window for
' computing savings interest. The controls include a grid, date pickers, account and expense combo
' boxes, rate and minimum-balance text boxes, a progress bar and print buttons. Radio buttons
' choose between lowest and average daily balance and between monthly, quarterly and six-month
' periods. The MySQL adapter, dataset and binding-source fields, plus the printing fields, hold
' state that the form's handlers share between events.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSavingsInterest3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Owned components are released only on an explicit Dispose (disposing True) and only
            ' if the container was ever created; a finalizer-driven call skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Always reached, so the base form still frees its window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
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
    ''' <summary>
    ''' Two exclusive choices of balance basis, matching the separate lowest and average totals and
    ''' item-count labels.
    ''' </summary>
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
    ''' <summary>
    ''' Three exclusive period choices.
    ''' </summary>
    Friend WithEvents RadioButtonMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonQuarterly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6Month As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As Label
    Friend WithEvents ComboBoxSavingsDeposit As ComboBox

    ''' <summary>
    ''' A MySqlDataAdapter fills the typed dsSavingsInterest set, and a BindingSource can expose one
    ''' of its tables to a grid; all three stay Nothing until assigned.
    ''' </summary>
    Dim myAdapterSavings As MySqlDataAdapter
    Dim myDataSetSavings As dsSavingsInterest
    Dim myBindingSourceSavings As BindingSource

    ''' <summary>
    ''' A second adapter, dataset and binding-source chain, held apart from the savings set so each
    ''' can be refilled on its own.
    ''' </summary>
    Dim myAdapterTran As MySqlDataAdapter
    Dim myDataSetTran As DataSet
    Dim myBindingSourceTran As BindingSource

    Dim myDocTypeId As String
    Dim myDocNumId As String
    Dim id As String

    ''' <summary>
    ''' General-purpose data objects reused across queries; while a MySqlDataReader is open, its
    ''' connection cannot run another command until the reader is closed.
    ''' </summary>
    Dim myData As DataTable
    Dim myDataFunction As DataTable
    Dim myAdapter As MySqlDataAdapter
    Dim myReader As MySqlDataReader
    Dim myCommand As MySqlCommand

    ''' <summary>
    ''' A StreamReader read line by line during printing keeps its file open until it is closed.
    ''' </summary>
    Private printFont As Font
    Private streamToPrint As System.IO.StreamReader

    ''' <summary>
    ''' Dialogs and the path of the file that feeds the printout.
    ''' </summary>
    Dim dlgPrintPreview As PrintPreviewDialog
    Dim dlgPrint As PrintDialog
    Dim ReportFile As String

    ''' <summary>
    ''' WithEvents lets PrintPage and related handlers attach to the document; a field keeps its
    ''' value between those events, unlike a local.
    ''' </summary>
    Private WithEvents pd As System.Drawing.Printing.PrintDocument
    Private m_PagesPrinted As Integer

    Private _Spaces As Integer
    Dim HeaderLine2 As Boolean


    Private fSelectDocumentUnused As frmSelectDocumentUnused2
    Dim DocType_ID As String
    Dim IdUser As String

    ''' <summary>
    ''' These arrays are Nothing until assigned, so reading an element or Length before that throws
    ''' a NullReferenceException.
    ''' </summary>
    Private idClusterArray() As String
    Private idGroupArray() As String
    Private idAccountArray() As String
    Private idInterestExpenseArray() As String
End Class
