''' <summary>
''' Report form for the loan application printed from Loan Application - 2 (frmLoanApplicationStraight3): the same data and viewer as frmReportLoanApplicationWithShare, with its own
''' report definition and title.
''' </summary>
Public Class frmPrintingLoanApplication2
    Inherits frmReportLoanApplicationWithShare

    Public Sub New()
        MyBase.New()
        report_resource = "PririBex.ReportLoanApplication2.rdlc"
        report_title = "Loan Application"
        Me.Name = "frmPrintingLoanApplication2"
    End Sub
End Class
