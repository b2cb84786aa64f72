Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Prints a loan passbook page: the loan's transactions from the chosen detail line on, one per
''' passbook line from line_number_pass, with the running principal balance (dsPassbookLoans). Set
''' the *_pass properties before ShowDialog.
''' </summary>
Public Class frmPrintingPassbookLoans

    Dim idloan As String = ""
    Dim line_number As String = "1"
    Dim idtrandet As String = ""
    Dim dsLoan As DataSet
    Dim myDataSetProcessed As New dsPassbookLoans

    Public WriteOnly Property idloan_pass() As Object
        Set(ByVal value As Object)
            idloan = value
        End Set
    End Property
    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property
    Public WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            idtrandet = value
        End Set
    End Property
    ''' <summary>
    ''' The loan details the calling screen shows. The passbook lines themselves are read again from
    ''' the database, so the printout holds posted transactions only.
    ''' </summary>
    Public WriteOnly Property dsLoan_pass() As Object
        Set(ByVal value As Object)
            dsLoan = value
        End Set
    End Property

    ''' <summary>The lines last shown.</summary>
    Public ReadOnly Property Data() As dsPassbookLoans
        Get
            Return myDataSetProcessed
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPrintingPassbookLoans_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Fills the passbook lines and shows them. Returns False when no loan is given or the line
    ''' number is not a whole number of at least 1.
    ''' </summary>
    Public Function ShowReport() As Boolean
        Try
            If idloan = "" Then
                MsgBox("Select a loan first.", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            Dim start_line As Integer
            If Not Integer.TryParse(line_number, start_line) OrElse start_line < 1 Then
                MsgBox("Enter the passbook line number to print on.", MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
            Cursor = Cursors.WaitCursor
            Fill_PassbookLoan(myDataSetProcessed.PassbookLoans, idloan, idtrandet, start_line)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DisplayName = "Passbook Loans"
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPrintingPassbookLoans.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPassbookLoans_PassbookLoans", CType(myDataSetProcessed.PassbookLoans, DataTable)))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("header_only", CheckBoxHeaderOnly.Checked.ToString())})
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

End Class
