' Shows savings interest rows handed in by a caller as an embedded local report. The caller sets
' the computed dataset, month and basis through the write-only properties before the form is
' shown. The Shown event and the refresh button both call ShowReport, which copies the rows into a
' private dataset, binds that copy to the report with the two parameters, and returns False after
' showing a message on any error.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Savings interest per account as computed on the savings interest and adjustment generator
''' screens (dsSavingsInterest), for the month and basis (ADB or LOWEST) computed.
''' </summary>
Public Class frmReportSavingsInterest

    Private dsSavingsComputed As dsSavingsInterest
    Private computed_month As String = ""
    ''' <summary>
    ''' Unset month and basis stay empty and reach the report as empty parameter values.
    ''' </summary>
    Private computation_type As String = ""
    ''' <summary>
    ''' The report binds to this copy, so clearing it never touches the caller's dataset.
    ''' </summary>
    Private myDataSet As New dsSavingsInterest

    Public WriteOnly Property dsSavingsComputed_pass() As dsSavingsInterest
        Set(ByVal value As dsSavingsInterest)
            dsSavingsComputed = value
        End Set
    End Property
    Public WriteOnly Property computed_month_pass() As String
        Set(ByVal value As String)
            computed_month = value
        End Set
    End Property
    Public WriteOnly Property computation_type_pass() As String
        Set(ByVal value As String)
            computation_type = value
        End Set
    End Property

    ''' <summary>The DataSet last shown.</summary>
    Public ReadOnly Property Data() As dsSavingsInterest
        Get
            Return myDataSet
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmReportSavingsInterest_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    ''' <summary>Copies the computed rows into the report DataSet and shows them.</summary>
    Public Function ShowReport() As Boolean
        Try
            ' Clearing first stops a refresh from keeping rows from the previous run.
            myDataSet.Clear()
            ' With no dataset passed, the report renders with no rows.
            If dsSavingsComputed IsNot Nothing Then myDataSet.SavingsInterest.Merge(dsSavingsComputed.SavingsInterest)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportSavingsInterest.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ' The data source name has to match the dataset name inside the report definition.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsSavingsInterest_SavingsInterest", CType(myDataSet.SavingsInterest, DataTable)))
            Dim params As New List(Of ReportParameter)
            params.Add(New ReportParameter("computed_month", computed_month))
            params.Add(New ReportParameter("computation_type", computation_type))
            ' Parameter names must exist in the report, or SetParameters throws into the Catch
            ' below.
            ReportViewer1.LocalReport.SetParameters(params)
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

End Class
