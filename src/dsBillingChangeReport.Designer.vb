''' <summary>
''' Typed DataSet of the Billing Change Report (BasicFormProcessing2): one row per loan whose
''' deduction changes this month, with its adjustment code (A new, B changed, C completed).
''' </summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class dsBillingChangeReport
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBillingChangeReport"
        Dim table As New Global.System.Data.DataTable("BillingChangeReport")
        table.Columns.Add("client_code", GetType(String))
        table.Columns.Add("account_name", GetType(String))
        table.Columns.Add("adj_code", GetType(String))
        table.Columns.Add("ded_code", GetType(String))
        table.Columns.Add("total_amount", GetType(Decimal))
        table.Columns.Add("terms", GetType(String))
        table.Columns.Add("date_granted", GetType(String))
        table.Columns.Add("starting_date", GetType(String))
        table.Columns.Add("monthly_remittance", GetType(Decimal))
        table.Columns.Add("trans_code", GetType(String))
        Me.Tables.Add(table)
    End Sub

    Public ReadOnly Property BillingChangeReport() As Global.System.Data.DataTable
        Get
            Return Me.Tables("BillingChangeReport")
        End Get
    End Property

End Class
