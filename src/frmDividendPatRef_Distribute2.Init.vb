Imports MySql.Data.MySqlClient

''' <summary>
''' Creates the objects the screen's code works with and binds the computed accounts to the grid.
''' </summary>
Partial Public Class frmDividendPatRef_Distribute2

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
        fSelectDocumentUnused = New frmSelectDocumentUnused
        fSelectClient = New frmSelectClient
        fSelectDocumentUsed = New frmSelectDocumentUsed
    End Sub

End Class
