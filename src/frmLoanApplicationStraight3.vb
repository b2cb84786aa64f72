' Declares the controls held by a Windows Forms loan application form, along with a few private
' fields for client and loan identifiers. The controls include data grid text columns, labels,
' text boxes, panels, table layout panels, a tab page, check boxes, radio buttons and a button.
' The Imports line lets the class's code name MySQL client types without qualifying them. The
' class is Partial, so these declarations join the other parts of frmLoanApplicationStraight3 into
' a single Form type. The identifier fields are Private, so only that combined class can read or
' set them.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each DataGridViewTextBoxColumn shows its cells as text. Friend lets other code in the same
    ''' assembly reach these controls. WithEvents lets methods attach to their events through
    ''' Handles clauses, and the attachment follows the field when a new control is assigned to it.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A TableLayoutPanel places its child controls in a grid of rows and columns.
    ''' </summary>
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonCalculateAmort As System.Windows.Forms.Button
    Friend WithEvents TextBoxSalary As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPaySlipdeduction As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBankWide As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPrincipalForward As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxInterestForward As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These grid columns are named in lower case with underscores, unlike the numbered designer
    ''' columns above. They are still plain text columns, and the declarations alone do not bind
    ''' them to any data source.
    ''' </summary>
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_ar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet_netproceed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan_previous As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage only appears on screen once it has been added to a TabControl's TabPages
    ''' collection.
    ''' </summary>
    Friend WithEvents TabPagePDC As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxServiceFeeFixAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTotalAmortization As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxServiceFeeAddOn As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Radio buttons that share a parent container clear each other when one is checked, so only
    ''' one of them can be checked at a time.
    ''' </summary>
    Friend WithEvents RadioButtonPayroll As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPDC As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxCurrentAmortization As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRestructured As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxTotalLoanAmount As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Client_ID and Loan_ID start at 0 until assigned.
    ''' </summary>
    Private Client_ID As Integer
    Private Loan_ID As Integer
    ''' <summary>
    ''' Loan_ID_BeforeAdd is an Integer field too, so it also starts at 0. A value of 0 therefore
    ''' cannot be told apart from an identifier that was deliberately set to zero.
    ''' </summary>
    Private Loan_ID_BeforeAdd As Integer

    ''' <summary>
    ''' Held as a String, and Nothing until assigned.
    ''' </summary>
    Private StartingNumber_iddoc_num As String

End Class
