Imports Microsoft.Reporting.WinForms

''' <summary>
''' Dividend and patronage refund distributed per member, less retention and damayan: the grid
''' rows of Distribute Dividend/Patref 2 go to dsDistribute_Dividend2.
''' </summary>
Public Class frmReportDistribute_DividendPatRef2

    Private dgv_distribute As DataGridView
    Private myDataSet As New dsDistribute_Dividend2

    Public WriteOnly Property dgv_distribute_pass() As DataGridView
        Set(ByVal value As DataGridView)
            dgv_distribute = value
        End Set
    End Property

    ''' <summary>The DataSet last shown.</summary>
    Public ReadOnly Property Data() As dsDistribute_Dividend2
        Get
            Return myDataSet
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmReportDistribute_DividendPatRef2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    ''' <summary>Copies the computed rows into the report DataSet and shows them.</summary>
    Public Function ShowReport() As Boolean
        Try
            CopyGridToTable(dgv_distribute, myDataSet.Distribute_Dividend2)
            ' The grid shows the damayan deduction where the report has its mortuary column.
            If dgv_distribute IsNot Nothing AndAlso dgv_distribute.Columns.Contains("Damayan") Then
                Dim k As Integer = 0
                For Each row As DataGridViewRow In dgv_distribute.Rows
                    If row.IsNewRow Then Continue For
                    If Not IsDBNull(row.Cells("Damayan").Value) AndAlso row.Cells("Damayan").Value IsNot Nothing AndAlso CStr(row.Cells("Damayan").Value) <> "" Then myDataSet.Distribute_Dividend2.Rows(k)("mortuary") = CDec(row.Cells("Damayan").Value)
                    k += 1
                Next
            End If

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportDistribute_DividendPatRef2.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsDistribute_Dividend2_Distribute_Dividend2", CType(myDataSet.Distribute_Dividend2, DataTable)))
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

End Class
