''' <summary>
''' Typed DataSet of client codes with names (CodeName): the lines of an update file whose client
''' code was not found (Client Birthday Update), shown and printed by
''' frmClientUpdateBirthdateReport.
''' </summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class dsCodeName
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsCodeName"
        Dim table As New Global.System.Data.DataTable("CodeName")
        table.Columns.Add("client_code", GetType(String))
        table.Columns.Add("client_name", GetType(String))
        Me.Tables.Add(table)
    End Sub

    Public ReadOnly Property CodeName() As Global.System.Data.DataTable
        Get
            Return Me.Tables("CodeName")
        End Get
    End Property

End Class
