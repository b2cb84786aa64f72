''' <summary>
''' Report form for the loan application of the screens with the Promissory Note button (Loan Application, New, - 2 variants): the same data and viewer as frmReportLoanApplicationWithShare, with its own
''' report definition and title.
''' </summary>
Public Class frmReportLoanApplicationWithShare2
    Inherits frmReportLoanApplicationWithShare

    Public Sub New()
        MyBase.New()
        report_resource = "PririBex.ReportLoanApplicationWithShare2.rdlc"
        report_title = "Loan Application"
        Me.Name = "frmReportLoanApplicationWithShare2"
    End Sub
End Class
