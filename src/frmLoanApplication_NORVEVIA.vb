Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplication_NORVEVIA
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field lacks WithEvents, so no Handles clause can bind to its events. Handlers for it
    ''' need AddHandler, and assigning a new column here carries no handlers across.
    ''' </summary>
    Friend CalendarColumn1 As PririBex.ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' Like CalendarColumn1, this column is declared without WithEvents, so its events can only be
    ''' wired with AddHandler.
    ''' </summary>
    Friend check_date As PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents TextBoxInterestRateDefined As System.Windows.Forms.TextBox

    'For Dataadapter
    'Transaction Table

    'Transaction Detail

    'Transaction Detail CV

    'Checks

    'PDC


    'loan master list


    'Loan

    'Amortization

    'CoMakers


    'For Datasets

    ''' <summary>
    ''' Both IDs start at 0 until assigned, so 0 here means no value has been set yet in this
    ''' instance.
    ''' </summary>
    Private Client_ID As Integer
    Private Loan_ID As Integer
    Private Loan_ID_BeforeAdd As Integer
    Private StartingNumber_iddoc_num As String

End Class
