<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalanceEdit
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

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanelGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxClientCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAccountName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPageAccounts As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBeneficiary As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmployee_Id As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxClosed As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanelPicture As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabPageLoanCurrent As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLastName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFirstName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMidName As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePickerMembership As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBoxClient_Category As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxGroup_Area As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxCluster As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRank As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelBeneficiary As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewBeneficiary As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigatorBeneficiary As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComboBoxBranch As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonType As System.Windows.Forms.Button
    Friend WithEvents ComboBoxClientType As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonGroup As System.Windows.Forms.Button
    Friend WithEvents ButtonCluster As System.Windows.Forms.Button
    Friend WithEvents ButtonRank As System.Windows.Forms.Button
    Friend WithEvents ButtonBranch As System.Windows.Forms.Button
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelLoan As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewLoans As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewLoansDetails As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelAccounts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewAccountsDetails As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents TextBoxLineNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintName As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonViewSummary As System.Windows.Forms.Button
    Friend WithEvents TabPageLoanHistory As System.Windows.Forms.TabPage
    Friend WithEvents ButtonStatement As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewLoanHistory As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewLoanHistoryDetail As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxClientCodeHead As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClientNameHead As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonSaveForward As System.Windows.Forms.Button
    Friend WithEvents ButtonAddForward As System.Windows.Forms.Button
    Friend WithEvents ButtonTransferCollection As System.Windows.Forms.Button
    Friend WithEvents ButtonViewInterest As System.Windows.Forms.Button
    Friend WithEvents ComboBoxLoanNumber As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxTransferMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonCloseLoan As System.Windows.Forms.Button
    Friend WithEvents ButtonMakeActive As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveAccount As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxRemittanceNumber As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonAddRemittance As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label

    Private myDataSetRemittance As System.Data.DataSet
    Private myAdapterClientSelect As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClientSelect As System.Data.DataSet
    Private myBindingSourceClientSelect As System.Windows.Forms.BindingSource
    Private myAdapterClient As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClient As System.Data.DataSet
    Private myBindingSourceClient As System.Windows.Forms.BindingSource
    Private myAdapterClientImage As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClientImage As System.Data.DataSet
    Private myBindingSourceClientImage As System.Windows.Forms.BindingSource
    Private myAdapterBeneficiary As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetBeneficiary As System.Data.DataSet
    Private myBindingSourceBeneficiary As System.Windows.Forms.BindingSource
    Private myAdapterAccounts As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetAccounts As System.Data.DataSet
    Private myBindingSourceAccounts As System.Windows.Forms.BindingSource
    Private myAdapterAccountsDetails As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetAccountsDetails As System.Data.DataSet
    Private myBindingSourceAccountsDetails As System.Windows.Forms.BindingSource
    Private myAdapterLoans As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoans As System.Data.DataSet
    Private myBindingSourceLoans As System.Windows.Forms.BindingSource
    Private myAdapterLoansDetails As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoansDetails As System.Data.DataSet
    Private myBindingSourceLoansDetails As System.Windows.Forms.BindingSource
    Private myAdapterLoanHistory As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoanHistory As System.Data.DataSet
    Private myBindingSourceLoanHistory As System.Windows.Forms.BindingSource
    Private myAdapterLoanHistoryDetails As MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoanHistoryDetails As System.Data.DataSet
    Private myBindingSourceLoanHistoryDetails As System.Windows.Forms.BindingSource
    Private myDataSetClient_Category As System.Data.DataSet
    Private myDataSetClient_Type As System.Data.DataSet
    Private myDataSetGroup_Area As System.Data.DataSet
    Private myDataSetCluster As System.Data.DataSet
    Private myDataSetRank As System.Data.DataSet
    Private myDataSetGender As System.Data.DataSet
    Private myDataSetCivilStatus As System.Data.DataSet
    Private myDataSetClientBranch As System.Data.DataSet
    Private loaded_data As Boolean
    Private Add_Mode As Boolean
    Private Client_ID As Integer
    Private AddRight As Boolean
    Private fClientType As frmClientType
    Private fClientBranch As frmClientBranch
    Private fGroupArea As frmGroupArea
    Private fCluster As frmCluster
    Private fRank As frmRank
    Private fImageLargeDisplay As frmImageLargeDisplay
    Private fPassbookAccounts As frmPrintingPassbookAccounts
    Private fPrintingPassbookName As frmPrintingPassbookName
    Private fPassbookLoans As frmPrintingPassbookLoans
    Private fReportClientStatement As frmReportClientStatement
    Private fSelectClient As frmSelectClient

End Class
