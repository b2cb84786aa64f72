' Prints the dividend and patronage receipts from the caller's grid, using a report embedded in
' the program. The caller sets the header values and the grid through the _pass properties, then
' shows the form. ShowReport copies the grid rows into the form's own Distribute_Dividend2 table,
' stamps each row with the receipt number, and binds that table along with four parameters. It
' runs when the form is first shown and on each Refresh click, and Data exposes the same DataSet
' afterwards.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Official receipt of the dividend and patronage refund paid to each member on Distribute
''' Dividend/Patref 2: the grid rows go to dsDistribute_Dividend2 with the receipt number, date,
''' anniversary and share retention rate.
''' </summary>
Public Class frmPrintingCustomORDividend

    Private doc_num As String = ""
    Private doc_date As String = ""
    Private anniversary As String = ""
    Private retention_percent As String = ""
    Private dgvTrandet As DataGridView
    ''' <summary>
    ''' The DataSet is created once per form, so every ShowReport call and every Data read works on
    ''' this same instance.
    ''' </summary>
    Private myDataSet As New dsDistribute_Dividend2

    Public WriteOnly Property doc_num_pass() As Object
        Set(ByVal value As Object)
            ' Unlike the other receipt forms, no "" is appended here, so a Nothing value stays
            ' Nothing.
            doc_num = value
        End Set
    End Property
    Public WriteOnly Property doc_date_pass() As Object
        Set(ByVal value As Object)
            doc_date = value
        End Set
    End Property
    Public WriteOnly Property anniversary_pass() As Object
        Set(ByVal value As Object)
            anniversary = value
        End Set
    End Property
    Public WriteOnly Property retention_percent_pass() As Object
        Set(ByVal value As Object)
            retention_percent = value
        End Set
    End Property
    Public WriteOnly Property dgvTrandet_pass() As Object
        Set(ByVal value As Object)
            ' The late cast from Object fails here when given anything other than a DataGridView
            ' or Nothing.
            dgvTrandet = value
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

    ''' <summary>
    ''' Shown is raised only on the first display of this form instance; a later showing keeps the
    ''' old report until Refresh is clicked.
    ''' </summary>
    Private Sub frmPrintingCustomORDividend_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    ''' <summary>Copies the computed rows into the report DataSet and shows them.</summary>
    Public Function ShowReport() As Boolean
        Try
            CopyGridToTable(dgvTrandet, myDataSet.Distribute_Dividend2)
            For Each r As DataRow In myDataSet.Distribute_Dividend2.Rows
                ' This runs after the copy so that every copied row carries the receipt number;
                ' for example, three members' rows all get the same doc_num.
                r("or_number") = doc_num
            Next

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPrintingCustomORDividend.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ' This name must match the dataset name inside the embedded .rdlc.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsDistribute_Dividend2_Distribute_Dividend2", CType(myDataSet.Distribute_Dividend2, DataTable)))
            Dim params As New List(Of ReportParameter)
            params.Add(New ReportParameter("doc_num", doc_num))
            params.Add(New ReportParameter("doc_date", doc_date))
            params.Add(New ReportParameter("anniversary", anniversary))
            params.Add(New ReportParameter("retention_percent", retention_percent))
            ReportViewer1.LocalReport.SetParameters(params)
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' False tells a caller of ShowReport that the report was not built; the error has
            ' already been shown.
            Return False
        End Try
    End Function

End Class
