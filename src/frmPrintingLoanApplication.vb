''' <summary>
''' Report form for the loan application printed from the older loan screens (Housing, Car, DM/CM, Restructure ...): the same data and viewer as frmReportLoanApplicationWithShare, with its own
''' report definition and title.
''' </summary>
Public Class frmPrintingLoanApplication
    Inherits frmReportLoanApplicationWithShare

    Public Sub New()
        MyBase.New()
        report_resource = "PririBex.ReportLoanApplication.rdlc"
        report_title = "Loan Application"
        Me.Name = "frmPrintingLoanApplication"
    End Sub
End Class
