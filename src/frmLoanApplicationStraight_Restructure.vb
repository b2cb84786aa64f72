' Declares the controls and private state of a Windows Forms form as one part of a partial class,
' under the designer-generated attribute. Other parts of the class supply the rest of its code.
' The Imports brings the MySql client types into scope for this part of the class.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is Friend, so code anywhere in the assembly can reach it. WithEvents lets
    ''' methods in any part of this partial class bind its events with a Handles clause instead of
    ''' AddHandler.
    ''' </summary>
    Friend WithEvents RadioButtonPDC As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxCurrentAmortization As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCVDocNum As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBank As System.Windows.Forms.Button
    Friend WithEvents ButtonCheckNumber As System.Windows.Forms.Button
    Friend WithEvents TextBoxCheckNumber As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBank As System.Windows.Forms.TextBox
    Friend WithEvents ButtonViewVoucher As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteVoucher As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewPDC As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelectBank As System.Windows.Forms.Button
    Friend WithEvents TextBoxBankName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBankAccount As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCreatePDC As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCheckNumberPDC As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNumberOfChecks As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTotalPDC As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNumberCheckToIssue As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAddCheck As System.Windows.Forms.Button
    ''' <summary>
    ''' These fields hold the column objects, declared WithEvents like the controls above, so their
    ''' events can also be handled with Handles clauses.
    ''' </summary>
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the columns around it, this field lacks WithEvents, so a Handles clause naming it
    ''' would not compile and its events would need AddHandler.
    ''' </summary>
    Friend check_date As ModuleCalendarCell.CalendarColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These Integer fields start at 0 until another part of the class assigns them, so code
    ''' reading them early gets 0 rather than an error.
    ''' </summary>
    Private Client_ID As Integer
    Private Loan_ID As Integer
    Private Loan_ID_BeforeAdd As Integer

    ''' <summary>
    ''' A String field defaults to Nothing rather than an empty string, so reads before any
    ''' assignment must allow for Nothing.
    ''' </summary>
    Private StartingNumber_iddoc_num As String

End Class
