' Declares designer-generated fields for a partial Windows Forms form, namely a checkbox and a set
' of DataGridView columns, plus private integer and string state about a client and a loan.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to this checkbox's events.
    ''' </summary>
    Friend WithEvents CheckBoxDeleteMultiSelect As System.Windows.Forms.CheckBox
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the other columns, this one is declared without WithEvents, so no Handles clause can
    ''' target it.
    ''' </summary>
    Friend check_date As Global.PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn





    ''' <summary>
    ''' These Integer fields hold 0 until something assigns them.
    ''' </summary>
    Private Client_ID As Integer
    Private Loan_ID As Integer
    Private Loan_ID_BeforeAdd As Integer

    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, until it is assigned.
    ''' </summary>
    Private StartingNumber_iddoc_num As String


End Class
