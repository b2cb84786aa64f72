' Declares the state of a Windows Form that lays out per-client distribution figures (dividend,
' patronage refund, retention, Damayan and net amount) in grid columns. It also holds MySQL
' adapters, data sets and binding sources, printing objects, and references to client and document
' selection forms. The Dispose override releases the designer component container before the base
' form cleans up. None of the other fields is assigned here.
Imports MySql.Data
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDividendPatRef_Distribute2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalization, and components stays Nothing if the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonCustomizePrinting As System.Windows.Forms.Button
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_category As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dividend As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents patref As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_distribute As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Retention As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Damayan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Net_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxShareBalance As System.Windows.Forms.TextBox

    ' Top of Form
    Private myAdapterSavings As MySqlDataAdapter
    ''' <summary>
    ''' This is the typed data set class dsSavingsInterest, while the transaction set in
    ''' myDataSetTran is a plain untyped DataSet.
    ''' </summary>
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
    Private myAdapter As MySqlDataAdapter
    Private myReader As MySqlDataReader
    Private myCommand As MySqlCommand
    Private printFont As Font
    Private streamToPrint As System.IO.StreamReader
    Private dlgPrintPreview As PrintPreviewDialog
    Private dlgPrint As PrintDialog
    Private ReportFile As String
    ''' <summary>
    ''' WithEvents lets Handles clauses subscribe to this print document's events, such as
    ''' PrintPage.
    ''' </summary>
    Friend WithEvents pd As Printing.PrintDocument
    Private m_PagesPrinted As Integer
    Dim _Spaces As Integer
    Private HeaderLine2 As Boolean

    Private fSelectClient As frmSelectClient
    Private fSelectDocumentUnused As frmSelectDocumentUnused
    Private fSelectDocumentUsed As frmSelectDocumentUsed
    Private DocType_ID As String
    Private Client_ID As String
    Private iddoc_num_dividend As String
    Private iddoc_num_patref As String

    ''' <summary>
    ''' This is created together with the form, unlike the three selection-form fields above, which
    ''' stay Nothing until assigned.
    ''' </summary>
    Private fPrintingCustomOR As New frmPrintingCustomORDividend
    ' Note: if you are going back to this form to update something, during this 2nd running of form. Just do all alterations here.
    Private IdUser As String

    'Deposit code purposes
    Private idClusterArray() As String
    ''' <summary>
    ''' Like the cluster array above, these arrays are declared without bounds, so each stays
    ''' Nothing until it is assigned or sized with ReDim.
    ''' </summary>
    Private idGroupArray() As String
    Private idAccountArray() As String
    Private idInterestExpenseArray() As String

    ' Bottom of Form

End Class
