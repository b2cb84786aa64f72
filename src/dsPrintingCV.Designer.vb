''' <summary>
''' The lines of a voucher as its printout lists them (client, account, debit, credit).
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class dsPrintingCV
    Inherits Global.System.Data.DataSet

    Private tableTranDet As TranDetDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPrintingCV"
        Me.tableTranDet = New TranDetDataTable()
        MyBase.Tables.Add(Me.tableTranDet)
    End Sub

    <Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property TranDet() As TranDetDataTable
        Get
            Return Me.tableTranDet
        End Get
    End Property

    Public Class TranDetDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("TranDet")
            Me.Columns.Add("doc_num", GetType(Global.System.String))
            Me.Columns.Add("client_code", GetType(Global.System.String))
            Me.Columns.Add("account_name", GetType(Global.System.String))
            Me.Columns.Add("gl4_code", GetType(Global.System.String))
            Me.Columns.Add("gl4_name", GetType(Global.System.String))
            Me.Columns.Add("debit", GetType(Global.System.Double))
            Me.Columns.Add("credit", GetType(Global.System.Double))
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Return CType(MyBase.Clone(), TranDetDataTable)
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TranDetDataTable()
        End Function
    End Class

End Class
