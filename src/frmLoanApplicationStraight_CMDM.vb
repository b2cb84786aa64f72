' Declares one part of a partial Windows Forms form class: the controls it holds and a few fields
' of per-form state. Most control fields are WithEvents, so handlers elsewhere in the class can
' bind to them with Handles clauses. The two calendar columns are declared without WithEvents. The
' grid column fields give typed access to columns for payment number, bank, check, principal,
' interest, service fee and ids. The state fields are shared by every method of the class and keep
' their values for the life of the form instance.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-style container for non-visual components; it stays Nothing until something assigns
    ''' it, so code that disposes it has to allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can attach to events of these two columns;
    ''' handlers for them would need AddHandler instead.
    ''' </summary>
    Friend CalendarColumn1 As ModuleCalendarCell.CalendarColumn
    Friend check_date As ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches the Handles-bound handlers from the
    ''' old control and attaches them to the new one.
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
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonAddCheck As System.Windows.Forms.Button
    Friend WithEvents TextBoxNumberCheckToIssue As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the numbered DataGridViewTextBoxColumn18 to 27 fields above, these named columns let
    ''' code reach the grid's columns through readable fields.
    ''' </summary>
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn

    'standard

    Dim Client_ID As Integer
    ''' <summary>
    ''' A class-level Dim makes these fields Private; the integers start at 0 and keep that value
    ''' until assigned, so 0 cannot be told apart from an unset id.
    ''' </summary>
    Dim Loan_ID As Integer
    Dim Loan_ID_BeforeAdd As Integer
    ''' <summary>
    ''' As a String field, this starts as Nothing, so reading it before any assignment yields
    ''' Nothing rather than text.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String

End Class
