' Declares the shared state of a Windows form that its other methods use: MySQL commands,
' adapters, datasets and binding sources, plus document and transaction identifiers. The
' constructor builds the designer controls and then sets up the dgvData grid. The Done button
' closes the form, and the Process button hands off to Process_Patref.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Partial Public Class frmPatRefComputation
    Inherits System.Windows.Forms.Form

    Private fSelectDocumentUsed As New frmSelectDocumentUsed()
    Private myCommandAccountBalance As New MySqlCommand
    Private myCommandClientClosed As New MySqlCommand


    Private myAdapterDividend As New MySqlDataAdapter
    Private myDataSetDividend As New DataSet
    Private myBindingSourceDividend As New BindingSource
    Private myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    Private DataTable_LoanBalance As New DataTable

    Private myDocTypeId As String = ""
    Private myDocNumId As String = ""
    Private IDTran As Integer = 0

    Private myData As New DataTable
    Private myDataFunction As New DataTable
    Private myAdapterFunction As New MySqlDataAdapter

    Private myAdapter As New MySqlDataAdapter
    Private myCommand As New MySqlCommand
    Private fSelectDocumentUnused As New frmSelectDocumentUnused()

    Private DocType_ID As String = ""
    Private iddoc_num As Integer = 0

    Private Sub btnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(dgvData, 6, True, False)

    End Sub

    ''' <summary>
    ''' A Visual Basic array bound of 12 gives 13 elements, indexed 0 through 12.
    ''' </summary>
    Private ArrayMonthName(12) As String

    Private Sub btnProcess_Click(sender As System.Object, e As System.EventArgs) Handles btnProcess.Click
        Process_Patref()
    End Sub
End Class
