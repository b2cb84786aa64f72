Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposing this container disposes every component added to it. It is Nothing until something
    ''' creates it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this column, and any handler
    ''' for its events has to be attached with AddHandler.
    ''' </summary>
    Friend CalendarColumn1 As PririBex.ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' Like CalendarColumn1, this column is not WithEvents, so its events can only be wired with
    ''' AddHandler.
    ''' </summary>
    Friend check_date As PririBex.ModuleCalendarCell.CalendarColumn

    'data loan
    'data loan detail
    'data loan detail CV
    'data check
    'data pdc
    'data loan select
    'data loan
    'data loan amortization
    'data loan comaker
    'data modepayment
    'data charges
    'data loantype

    Private Client_ID As Integer
    Private Loan_ID As Integer
    Private Loan_ID_BeforeAdd As Integer

    ''' <summary>
    ''' Held as a String, so it starts as Nothing until assigned.
    ''' </summary>
    Private StartingNumber_iddoc_num As String

End Class
