''' <summary>
''' The rows of the Cash Disbursement Journal report: the lines per voucher (with up to four
''' set-up amount columns and the check number) and the totals per account.
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class dsCashDisbursementJournal
    Inherits Global.System.Data.DataSet

    Private tableCashDisbursement As CashDisbursementDataTable
    Private tableSummary As SummaryDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsCashDisbursementJournal"
        Me.tableCashDisbursement = New CashDisbursementDataTable()
        MyBase.Tables.Add(Me.tableCashDisbursement)
        Me.tableSummary = New SummaryDataTable()
        MyBase.Tables.Add(Me.tableSummary)
    End Sub

    <Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property CashDisbursement() As CashDisbursementDataTable
        Get
            Return Me.tableCashDisbursement
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Summary() As SummaryDataTable
        Get
            Return Me.tableSummary
        End Get
    End Property

    Public Class CashDisbursementDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("CashDisbursement")
            Me.Columns.Add("doc_num", GetType(Global.System.String))
            Me.Columns.Add("check_number", GetType(Global.System.String))
            Me.Columns.Add("client_code", GetType(Global.System.String))
            Me.Columns.Add("account_name", GetType(Global.System.String))
            Me.Columns.Add("col1", GetType(Global.System.Double))
            Me.Columns.Add("col2", GetType(Global.System.Double))
            Me.Columns.Add("col3", GetType(Global.System.Double))
            Me.Columns.Add("col4", GetType(Global.System.Double))
            Me.Columns.Add("gl4_code", GetType(Global.System.String))
            Me.Columns.Add("gl4_name", GetType(Global.System.String))
            Me.Columns.Add("debit", GetType(Global.System.Double))
            Me.Columns.Add("credit", GetType(Global.System.Double))
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Return CType(MyBase.Clone(), CashDisbursementDataTable)
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CashDisbursementDataTable()
        End Function
    End Class

    Public Class SummaryDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Summary")
            Me.Columns.Add("gl4_code", GetType(Global.System.String))
            Me.Columns.Add("gl4_name", GetType(Global.System.String))
            Me.Columns.Add("debit", GetType(Global.System.Double))
            Me.Columns.Add("credit", GetType(Global.System.Double))
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Return CType(MyBase.Clone(), SummaryDataTable)
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SummaryDataTable()
        End Function
    End Class

End Class
