''' <summary>
''' The typed DataSet the cheque and GL entry report screens (rptPrintBankCheque, rptGLEntry) bind their
''' viewers to: one table per report, print_check and report_gl_entry.
''' </summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class dsReport
    Inherits Global.System.Data.DataSet

    Private tableprint_check As print_checkDataTable
    Private tablereport_gl_entry As report_gl_entryDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsReport"
        Me.tableprint_check = New print_checkDataTable()
        Me.tablereport_gl_entry = New report_gl_entryDataTable()
        Me.Tables.Add(Me.tableprint_check)
        Me.Tables.Add(Me.tablereport_gl_entry)
    End Sub

    Public ReadOnly Property print_check() As print_checkDataTable
        Get
            Return Me.tableprint_check
        End Get
    End Property

    Public ReadOnly Property report_gl_entry() As report_gl_entryDataTable
        Get
            Return Me.tablereport_gl_entry
        End Get
    End Property

    Partial Public Class print_checkDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("print_check")
        End Sub
    End Class

    Partial Public Class report_gl_entryDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("report_gl_entry")
        End Sub
    End Class
End Class

Namespace dsReportTableAdapters

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class print_checkTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill() As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class report_gl_entryTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill() As Boolean = True
    End Class

End Namespace
