' Declares the dividend computation form's shared state: MySQL commands, adapters, data tables and
' binding sources for dividend, client and transaction data, plus document identifiers and month
' names. The constructor builds the controls and then sets up the data grid. The Process button
' hands all work to Process_Dividend, and the Done button closes the form.
Imports MySql.Data.MySqlClient

Partial Public Class frmDividendComputation
    Inherits System.Windows.Forms.Form

    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim myCommandAccountBalance As New MySqlCommand
    Dim myCommandClientClosed As New MySqlCommand
    Private myAdapterDividend As New MySqlDataAdapter
    Private myDataSetDividend As New DataSet
    Private myBindingSourceDividend As New BindingSource

    Private myAdapterClient As New MySqlDataAdapter
    Private myDataSetClient As New DataTable
    Private myBindingSourceClient As New BindingSource

    Private myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource
    Private myDocTypeId As String = ""
    Private myDocNumId As String = ""
    Private IDTran As Integer = 0
    Private myData As New DataTable
    Private myBindingSourceData As New BindingSource
    Private myDataFunction As New DataTable
    Private myAdapterFunction As New MySqlDataAdapter

    Private myAdapter As New MySqlDataAdapter
    Private myCommand As New MySqlCommand
    Private fSelectDocumentUnused As New frmSelectDocumentUnused

    Dim DocType_ID As String = ""
    Dim iddoc_num As Integer = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 13 elements, indexed 0 through 12.
    ''' </summary>
    Dim ArrayMonthName(12) As String

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Close()
    End Sub
    ''' <summary>
    ''' InitializeComponent creates dgvData, so the grid setup call must come after it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(dgvData, 6, True, False)
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Process_Dividend()
    End Sub
End Class
