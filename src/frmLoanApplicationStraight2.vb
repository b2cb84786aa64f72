' Declares the fields of a partial Windows Forms class: data grid columns, including two of the
' PririBex.ModuleCalendarCell.CalendarColumn type, and private integer and string fields shared by
' all of the class's members.
Imports MySql.Data.MySqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These two columns are not declared WithEvents, so no method can bind to their events with a
    ''' Handles clause.
    ''' </summary>
    Friend check_date As PririBex.ModuleCalendarCell.CalendarColumn
    Friend CalendarColumn1 As PririBex.ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' WithEvents lets methods of this class attach to these columns' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents account_name As DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As DataGridViewTextBoxColumn
    Friend WithEvents debit As DataGridViewTextBoxColumn
    Friend WithEvents credit As DataGridViewTextBoxColumn
    Friend WithEvents debit2 As DataGridViewTextBoxColumn
    Friend WithEvents credit2 As DataGridViewTextBoxColumn
    Friend WithEvents idtrandet_netproceed As DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As DataGridViewTextBoxColumn
    Friend WithEvents idclient As DataGridViewTextBoxColumn
    Friend WithEvents idloan As DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As DataGridViewTextBoxColumn
    Friend WithEvents idloan_previous As DataGridViewTextBoxColumn
    Friend WithEvents pay_no As DataGridViewTextBoxColumn
    Friend WithEvents bankname As DataGridViewTextBoxColumn
    Friend WithEvents bank_account As DataGridViewTextBoxColumn
    Friend WithEvents check_number As DataGridViewTextBoxColumn
    Friend WithEvents check_amount As DataGridViewTextBoxColumn
    Friend WithEvents principal As DataGridViewTextBoxColumn
    Friend WithEvents interest As DataGridViewTextBoxColumn
    Friend WithEvents service_fee As DataGridViewTextBoxColumn
    Friend WithEvents idloan1 As DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As DataGridViewTextBoxColumn
    Friend WithEvents idpdc As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike check_date, this is a plain text box column, so its cells have no calendar editor.
    ''' </summary>
    Friend WithEvents check_date1 As DataGridViewTextBoxColumn

    'DataAdapters

    Dim Client_ID As Integer
    ''' <summary>
    ''' Dim at class level makes these fields private; as Integers they hold 0 until something
    ''' assigns them.
    ''' </summary>
    Dim Loan_ID As Integer
    Dim Loan_ID_BeforeAdd As Integer

    'Forms

    Dim StartingNumber_iddoc_num As String


End Class
