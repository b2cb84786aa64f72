' Copies the post-dated checks the caller hands over into the form's own typed table and renders
' them in the report viewer, with the loan type, bank and date as report parameters. The caller
' sets the write-only properties before the form is shown. Each time the form becomes visible, and
' on Refresh, RefreshReport rebuilds the rows from that same DataSet. ShowReport then resets the
' viewer, binds the parameters and data, and renders. Print opens the viewer's own print dialog.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

''' <summary>
''' The list of post-dated checks of Batch PDC Payment for one loan type, bank and date.
''' </summary>
Public Class frmReportPDCList
    Private ploan_type As String = ""
    Private pbankname As String = ""
    Private pdoc_date As String = ""
    Private pdsPDC As DataSet
    Private myDataSetProcessed As New dsPDC

    ''' <summary>
    ''' Untyped (Object) value; appending "" turns Nothing into an empty string, so the report
    ''' parameter is never Nothing.
    ''' </summary>
    WriteOnly Property loan_type_pass()
        Set(ByVal value)
            ploan_type = value & ""
        End Set
    End Property

    WriteOnly Property bankname_pass()
        Set(ByVal value)
            pbankname = value & ""
        End Set
    End Property

    WriteOnly Property doc_date_pass()
        Set(ByVal value)
            pdoc_date = value & ""
        End Set
    End Property

    ''' <summary>
    ''' The post-dated checks as Batch PDC Payment lists them.
    ''' </summary>
    WriteOnly Property dsPDC_pass() As DataSet
        Set(ByVal value As DataSet)
            pdsPDC = value
        End Set
    End Property

    Private Sub RefreshReport()
        Try
            Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the copying and rendering start.
            Application.DoEvents()
            ' Emptied first so a repeated refresh does not append the same checks again.
            myDataSetProcessed.PDC.Clear()
            ' The columns the batch screen and the report share are copied by name; four of them
            ' the batch listing names otherwise (account_name, gl4_name, doc_num, bankname).
            Dim listed_as As New Dictionary(Of String, String) From {{"client_name", "account_name"}, {"loan_type", "gl4_name"}, {"loan_reference", "doc_num"}, {"bank", "bankname"}}
            If pdsPDC IsNot Nothing AndAlso pdsPDC.Tables.Count > 0 Then
                For Each r As DataRow In pdsPDC.Tables(0).Rows
                    ' Reading a field of a deleted row throws, so such rows are skipped.
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim nr As DataRow = myDataSetProcessed.PDC.NewRow
                    For Each c As DataColumn In myDataSetProcessed.PDC.Columns
                        Dim name As String = If(listed_as.ContainsKey(c.ColumnName), listed_as(c.ColumnName), c.ColumnName)
                        ' A column the source lacks, or one holding DBNull, keeps the new row's
                        ' default.
                        If pdsPDC.Tables(0).Columns.Contains(name) AndAlso Not IsDBNull(r(name)) Then nr(c.ColumnName) = r(name)
                    Next
                    myDataSetProcessed.PDC.Rows.Add(nr)
                Next
            End If

            Dim params As New List(Of ReportParameter)
            params.Add(New ReportParameter("CompanyName", gsProjectName))
            params.Add(New ReportParameter("LoanType", ploan_type))
            params.Add(New ReportParameter("BankName", pbankname))
            ' If the date was never set, CDate fails on the empty string and the catch below shows
            ' the message instead of a report.
            params.Add(New ReportParameter("DocDate", Format(CDate(pdoc_date), "MMM-dd-yyyy")))
            Dim sources As New List(Of ReportDataSource)
            sources.Add(New ReportDataSource("dsPDC_PDC", myDataSetProcessed.PDC))
            ShowReport(params, sources)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        Call RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        Me.ReportViewer1.PrintDialog()
    End Sub

    ' The caller keeps the form and shows it again for another selection, so the report is built
    ' each time it becomes visible.
    Private Sub frmReportPDCList_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Call RefreshReport()
    End Sub

    Private Sub ShowReport(ByVal params As List(Of ReportParameter), ByVal sources As List(Of ReportDataSource))
        ' Clearing the previous render's state lets the resource, parameters and sources below
        ' take effect on every refresh.
        ReportViewer1.Reset()
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPDCList.rdlc"
        ReportViewer1.LocalReport.DisplayName = "PDC List"
        ' Each parameter name must be declared in the report definition, or the call throws and
        ' the catch in RefreshReport reports it.
        Me.ReportViewer1.LocalReport.SetParameters(params)
        For Each rds As ReportDataSource In sources
            ReportViewer1.LocalReport.DataSources.Add(rds)
        Next
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.ZoomMode = ZoomMode.Percent
        ReportViewer1.RefreshReport()
    End Sub
End Class
