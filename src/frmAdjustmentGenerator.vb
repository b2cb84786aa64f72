' Declares the form-level state for this part of the partial form class: MySQL adapters, data sets
' and binding sources, printing objects, selection-dialog references and identifier arrays; Option
' Strict On rejects implicit narrowing conversions and late binding.
Option Strict On

Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class frmAdjustmentGenerator
#Region "Variable declaration"

    ''' <summary>
    ''' At class level, Dim declares a Private field, so this behaves like the Private members
    ''' beside it.
    ''' </summary>
    Dim myAdapterSavings As MySqlDataAdapter
    Private myDataSetSavings As dsSavingsInterest
    Private myBindingSourceSavings As BindingSource

    Private myAdapterTran As MySqlDataAdapter
    Private myDataSetTran As DataSet
    Private myBindingSourceTran As BindingSource

    Private myDocTypeId As String
    Private myDocNumId As String

    Dim id As String
    Dim myData As DataTable
    Dim myDataFunction As DataTable
    Dim myAdapter As MySqlDataAdapter
    Dim myReader As MySqlDataReader
    Dim myCommand As MySqlCommand

    Private printFont As Font
    Private streamToPrint As StreamReader

    Dim dlgPrintPreview As PrintPreviewDialog
    Dim dlgPrint As PrintDialog
    Dim ReportFile As String
    ''' <summary>
    ''' WithEvents lets methods of this class handle pd's events through Handles clauses.
    ''' </summary>
    Private WithEvents pd As PrintDocument
#End Region

#Region "Printing utilities"
    Private m_PagesPrinted As Integer
    Private _Spaces As Integer
    Dim HeaderLine2 As Boolean

    Private fSelectClient As frmSelectClient
    Private fSelectDocumentUnused As frmSelectDocumentUnused
    Private fSelectStartingNumber As frmSelectStartingNumber

    ''' <summary>
    ''' One As clause covers every name in the list, so both variables are String.
    ''' </summary>
    Dim DocType_ID, Client_ID As String
    Dim IdUser As String

    Dim idClusterArray() As String
    Dim idGroupArray() As String
    Dim idAccountArray() As String
    Dim idInterestExpenseArray() As String

#End Region

End Class
