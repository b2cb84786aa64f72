' Declares part of a Windows Forms form: buttons, checkboxes and grid columns for check rows with
' bank, account, number, amount, principal, interest, service fee and date, plus string fields
' holding identifiers, while the MySQL client import makes that provider's types usable across the
' class.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonDeleteItemCheck As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDeleteMultiSelect As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Columns declared WithEvents can be the target of Handles clauses anywhere in the partial
    ''' class.
    ''' </summary>
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike its neighbours this column lacks WithEvents, so no Handles clause can bind to its
    ''' events and any handler would need AddHandler.
    ''' </summary>
    Friend check_date As ModuleCalendarCell.CalendarColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonPromissory As System.Windows.Forms.Button
    Friend WithEvents CheckBoxOverrideAmort As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These identifier fields are Strings that stay Nothing until assigned, so readers cannot
    ''' assume they hold a value.
    ''' </summary>
    Dim Client_ID As String
    Dim Loan_ID As String
    Dim Loan_ID_BeforeAdd As String
    Dim StartingNumber_iddoc_num As String
    'CheckPreviousRow
    'PDC
    'Print



End Class
