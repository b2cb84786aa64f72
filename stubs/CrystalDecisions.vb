' A plain stand-in for the Crystal Reports runtime namespaces (CrystalDecisions.CrystalReports.Engine,
' CrystalDecisions.Shared), because that runtime is Windows-only and cannot be had here. The project only
' imports these namespaces (frmReportStatementOperationConsolidatedLP.ReportRefresh.vb) and calls none of their types,
' so each namespace holds one empty marker type and nothing else.
Namespace Global.CrystalDecisions.CrystalReports.Engine
    Friend NotInheritable Class CrystalEngineStandIn
    End Class
End Namespace

Namespace Global.CrystalDecisions.Shared
    Friend NotInheritable Class CrystalSharedStandIn
    End Class
End Namespace
