' Shows the patronage refund per member from a grid filled by the computation screen. The caller
' has to pass the grid, the month captions and, if wanted, the posting date before showing the
' form, because Shown calls ShowReport right away. ShowReport copies the grid into myDataSet,
' rebinds the viewer and sets the posting date and twelve month captions as parameters. Refresh
' repeats this, so later changes to the grid show up.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Patronage refund per member as computed on the Patronage Refund Computation screens: the
''' grid rows go to dsDividend.Dividend (patref column), with the month captions and posting date.
''' </summary>
Public Class frmReportPatRef

    ''' <summary>
    ''' Set through the pass properties. posting_date falls back to the day the form was created.
    ''' </summary>
    Private dgv_distribute As DataGridView
    Private a_month As String()
    Private posting_date As Date = Today
    Private myDataSet As New dsDividend

    Public WriteOnly Property dgv_distribute_pass() As DataGridView
        Set(ByVal value As DataGridView)
            dgv_distribute = value
        End Set
    End Property
    Public WriteOnly Property a_month_pass() As String()
        Set(ByVal value As String())
            a_month = value
        End Set
    End Property
    Public WriteOnly Property posting_date_pass() As Date
        Set(ByVal value As Date)
            posting_date = value
        End Set
    End Property

    ''' <summary>The DataSet last shown.</summary>
    Public ReadOnly Property Data() As dsDividend
        Get
            Return myDataSet
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmReportPatRef_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    ''' <summary>Copies the computed rows into the report DataSet and shows them.</summary>
    Public Function ShowReport() As Boolean
        Try
            ' The copy runs first, so if it throws, the catch is reached before the viewer is
            ' reset.
            CopyGridToTable(dgv_distribute, myDataSet.Dividend)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPatRef.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsDividend_Dividend", CType(myDataSet.Dividend, DataTable)))
            Dim params As New List(Of ReportParameter)
            ' Every parameter is passed as text, and the date is written as month/day/year.
            params.Add(New ReportParameter("posting_date", posting_date.ToString("MM/dd/yyyy")))
            ' One caption per month column of the report, always twelve, each taken by its
            ' position from a_month.
            params.Add(New ReportParameter("month1", ComputationMonthName(a_month, 1)))
            params.Add(New ReportParameter("month2", ComputationMonthName(a_month, 2)))
            params.Add(New ReportParameter("month3", ComputationMonthName(a_month, 3)))
            params.Add(New ReportParameter("month4", ComputationMonthName(a_month, 4)))
            params.Add(New ReportParameter("month5", ComputationMonthName(a_month, 5)))
            params.Add(New ReportParameter("month6", ComputationMonthName(a_month, 6)))
            params.Add(New ReportParameter("month7", ComputationMonthName(a_month, 7)))
            params.Add(New ReportParameter("month8", ComputationMonthName(a_month, 8)))
            params.Add(New ReportParameter("month9", ComputationMonthName(a_month, 9)))
            params.Add(New ReportParameter("month10", ComputationMonthName(a_month, 10)))
            params.Add(New ReportParameter("month11", ComputationMonthName(a_month, 11)))
            params.Add(New ReportParameter("month12", ComputationMonthName(a_month, 12)))
            ReportViewer1.LocalReport.SetParameters(params)
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' False tells the caller the report was not shown; the error has already been
            ' displayed.
            Return False
        End Try
    End Function

End Class
