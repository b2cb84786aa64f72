<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustmentGenerator2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents RadioButtonCode As RadioButton
    Friend WithEvents RadioButtonName As RadioButton
    Friend WithEvents Label10 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label19 As Label
    Friend WithEvents RadioButtonMonthly As RadioButton
    Friend WithEvents RadioButtonQuarterly As RadioButton
    Friend WithEvents RadioButton6Month As RadioButton
    Friend WithEvents ButtonRecipientMember As Button
    Friend WithEvents TextBoxRecipientMember As TextBox
    Friend WithEvents TextBoxAmountWithdraw As TextBox
    Friend WithEvents CheckBoxDamayanOnly As CheckBox
    Friend WithEvents TextBox1 As TextBox

    Private myAdapterSavings As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetSavings As dsSavingsInterest
    Private myBindingSourceSavings As System.Windows.Forms.BindingSource
    Private myAdapterTran As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTran As System.Data.DataSet
    Private myBindingSourceTran As System.Windows.Forms.BindingSource
    Private myDocTypeId As String
    Private myDocNumId As String
    Private id As String
    Private myData As System.Data.DataTable
    Private myDataFunction As System.Data.DataTable
    Private myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataTransfer As System.Data.DataTable
    Private myAdapterTransfer As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myReader As MySql.Data.MySqlClient.MySqlDataReader
    Private myCommand As MySql.Data.MySqlClient.MySqlCommand
    Private printFont As System.Drawing.Font
    Private streamToPrint As System.IO.StreamReader
    Private dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Private dlgPrint As System.Windows.Forms.PrintDialog
    Private ReportFile As String
    Private m_PagesPrinted As Integer
    Private _Spaces As Integer
    Private HeaderLine2 As Boolean
    Private fSelectClient As frmSelectClient
    Private fSelectDocumentUnused As frmSelectDocumentUnused
    Private fSelectStartingNumber As frmSelectStartingNumber
    Private DocType_ID As String
    Private Client_ID As String
    Private IdUser As String
    Private idClusterArray() As String
    Private idGroupArray() As String
    Private idAccountArray() As String
    Private idInterestExpenseArray() As String
End Class
