Imports MySql.Data.MySqlClient

''' <summary>
''' Creates the objects the screen's code works with and binds the computed accounts to the grid.
''' </summary>
Partial Public Class frmAdjustmentGenerator

    Public Sub New()
        InitializeComponent()
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
        myData = New DataTable
        myDataFunction = New DataTable
        myDataSetSavings = New dsSavingsInterest
        myBindingSourceSavings = New BindingSource(myDataSetSavings, "SavingsInterest")
        myDataSetTran = New DataSet
        myBindingSourceTran = New BindingSource
        dgvData.DataSource = myBindingSourceSavings
        fSelectDocumentUnused = New frmSelectDocumentUnused
        fSelectStartingNumber = New frmSelectStartingNumber
        fSelectClient = New frmSelectClient
    End Sub

End Class
