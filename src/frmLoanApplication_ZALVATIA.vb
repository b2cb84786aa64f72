Imports MySql.Data.MySqlClient
Imports MySql.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This column has no WithEvents, so no Handles clause can name it; a handler for it has to be
    ''' attached with AddHandler.
    ''' </summary>
    Friend CalendarColumn1 As ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' Like CalendarColumn1, this column lacks WithEvents, so it cannot appear in a Handles clause.
    ''' </summary>
    Friend check_date As ModuleCalendarCell.CalendarColumn


    'PUT ALL ADAPTERS AND DATASET RELATED TO DATAGRIDVIEW HERE
    'Put other adapters and dataset in the other file for every tab




    'PUT ALL GLOBAL VARIABLES HERE and all global variable for every tab in the other file
    'declare all new forms that are called in other forms
    ''' <summary>
    ''' Both IDs stay 0 until a client or a loan is chosen or loaded.
    ''' </summary>
    Dim Client_ID As Integer
    Dim Loan_ID As Integer
    Dim Loan_ID_BeforeAdd As Integer

    ''' <summary>
    ''' This is kept as a String, the same as CV_iddoc_num.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String


    Dim myCommandTranExist As New MySqlCommand
    'Common variables used in many tabs
    Dim IDTran As Integer
    ''' <summary>
    ''' These IDs start at 0 until assigned.
    ''' </summary>
    Dim IDBank As Integer
    ''' <summary>
    ''' This is kept apart from IDBank and IDBankGL so that the bank selections do not overwrite one
    ''' another.
    ''' </summary>
    Dim IDBankPDC As Integer
    Dim IDBankGL As Integer
    Dim IDCheck As Integer

    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectBankPDC As New frmSelectBank
    Dim fSelectGL As New frmSelectGL
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fReportClientStatement As New frmReportClientStatement2
    Dim CV_iddoc_num As String

    ''' <summary>
    ''' This starts as False until set.
    ''' </summary>
    Dim decimal_point As Boolean

    'Loan Type radio button value
    Dim r_straight As Boolean
    ''' <summary>
    ''' These fields hold the loan type radio button values as plain Booleans. All start as False,
    ''' so until they are assigned no loan type reads as chosen.
    ''' </summary>
    Dim r_dim As Boolean
    Dim r_addon As Boolean
    Dim r_deducted As Boolean
End Class
