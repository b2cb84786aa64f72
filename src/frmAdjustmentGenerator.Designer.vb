<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustmentGenerator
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
    Friend WithEvents CheckBoxTransferMinimum As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDebit As System.Windows.Forms.CheckBox
End Class
