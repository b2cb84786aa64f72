' Declares part of a Windows Forms form: its label, button and checkbox controls, two calendar
' grid columns, and private integer and string fields that any part of this partial class can read
' or set.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These two columns lack WithEvents, so Handles clauses cannot bind to their events, and any
    ''' handlers must be attached with AddHandler.
    ''' </summary>
    Friend CalendarColumn1 As ModuleCalendarCell.CalendarColumn
    Friend check_date As ModuleCalendarCell.CalendarColumn
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents ButtonGLCode_HousingLoan As Button
    Friend WithEvents ButtonGLCode_Insurance As Button
    Friend WithEvents LabelHousingLoanCode As Label
    Friend WithEvents LabelInsurancePayable As Label
    Friend WithEvents CheckBoxRestructured As CheckBox

    'DATA ADAPTER for the Tables

    Private Client_ID As Integer
    Private Loan_ID As Integer
    Private Loan_ID_BeforeAdd As Integer

    Private StartingNumber_iddoc_num As String


    'BankCompany

End Class
