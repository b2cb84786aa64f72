Imports MySql.Data.MySqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBoxDeleteMultiSelect As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These grid column fields carry the designer's names. Data binding matches columns by
    ''' DataPropertyName, not by field name, so renaming a field does not change which data column
    ''' it shows.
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
    ''' Declared without WithEvents, unlike every other field here, so no handler can attach to this
    ''' column with a Handles clause. Any handler for it has to be wired with AddHandler, and
    ''' renaming the field does not break a Handles clause. Its type is
    ''' PririBex.ModuleCalendarCell.CalendarColumn, not a stock DataGridView column, so the
    ''' designer and grid treat it only through what that class exposes.
    ''' </summary>
    Friend check_date As PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn

    '------------------------------------------------------------------------------------ checks
    '---------- ------------------------------------ PDC
    '------------------------------------------------------------------------------------ loan
    '------------------------------------------------------------------------------------ loan
    '------------------------------------------------------------------------------------ Amortization
    '-------------------------------------comaker

    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Dim Client_ID As Integer
    Dim Loan_ID As Integer
    Dim Loan_ID_BeforeAdd As Integer

    Dim StartingNumber_iddoc_num As String

End Class
