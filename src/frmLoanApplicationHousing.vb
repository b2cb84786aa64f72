Imports MySql.Data.MySqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' CalendarColumn1 is declared without WithEvents, so no Handles clause can attach to its
    ''' events. A handler for it has to be wired with AddHandler.
    ''' </summary>
    Friend CalendarColumn1 As ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' check_date is also declared without WithEvents. Its events can only be handled through
    ''' AddHandler, not a Handles clause.
    ''' </summary>
    Friend check_date As ModuleCalendarCell.CalendarColumn
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents ButtonGLCode_HousingLoan As System.Windows.Forms.Button
    Friend WithEvents ButtonGLCode_Insurance As System.Windows.Forms.Button
    Friend WithEvents LabelHousingLoanCode As System.Windows.Forms.Label
    Friend WithEvents LabelInsurancePayable As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRestructured As System.Windows.Forms.CheckBox

    'Global Variables

    'transaction detail

    'transaction detail (check voucher)

    'pdc check

    'pdc

    'loan

    'loan

    'amortization

    'client comaker

    'combobox

    'private variables
    ''' <summary>
    ''' Client_ID and Loan_ID hold 0, the Integer default, until assigned, so 0 means no ID has been
    ''' set yet.
    ''' </summary>
    Dim Client_ID As Integer
    Dim Loan_ID As Integer
    Dim Loan_ID_BeforeAdd As Integer


    'select document number

    'report
    Dim StartingNumber_iddoc_num As String

    'loan transaction detail

    'for check voucher

    'reports

End Class
