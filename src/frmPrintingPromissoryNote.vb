''' <summary>
''' Report form for the promissory note of the loan, from the same loan data: the same data and viewer as frmReportLoanApplicationWithShare, with its own
''' report definition and title.
''' </summary>
Public Class frmPrintingPromissoryNote
    Inherits frmReportLoanApplicationWithShare

    Public Sub New()
        MyBase.New()
        report_resource = "PririBex.ReportPromissoryNote.rdlc"
        report_title = "Promissory Note"
        Me.Name = "frmPrintingPromissoryNote"
    End Sub
End Class
