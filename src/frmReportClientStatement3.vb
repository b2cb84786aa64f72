' Shows one client's statement for a single calendar month. The caller sets the three write-only
' properties, and Shown labels the client and calls ShowReport. ShowReport gets the month's first
' and last day from DateTimePickerFrom through GetPeriod, then clears myDataSet. It fills the
' client, account and loan tables and binds them with both dates to the embedded report.
Imports MySql.Data.MySqlClient

''' <summary>
''' Client Statement - Monthly: fills dsClientLedger (ClientStatement, LoanStatement) for the client passed in and hands it to the
''' report viewer. Set idclient_pass, client_code_pass and account_name_pass before ShowDialog.
''' </summary>
Public Class frmReportClientStatement3

    ''' <summary>
    ''' An empty id and "0" both mean no client, and ShowReport stops on either.
    ''' </summary>
    Private idclient As String = ""
    Private client_code As String = ""
    Private account_name As String = ""
    Private myDataSet As New dsClientLedger

    Public WriteOnly Property idclient_pass() As Object
        Set(ByVal value As Object)
            idclient = value
        End Set
    End Property
    Public WriteOnly Property client_code_pass() As Object
        Set(ByVal value As Object)
            client_code = value
        End Set
    End Property
    Public WriteOnly Property account_name_pass() As Object
        Set(ByVal value As Object)
            account_name = value
        End Set
    End Property

    ''' <summary>The DataSet last shown (for printing and checks).</summary>
    Public ReadOnly Property Data() As dsClientLedger
        Get
            Return myDataSet
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmReportClientStatement3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the month and year of this picker are read; Load starts it in the current month.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
    End Sub

    Private Sub frmReportClientStatement3_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LabelClient.Text = client_code & "  " & account_name
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    ''' <summary>The month picked: from its first to its last day.</summary>
    Public Sub GetPeriod(ByRef date_from As Date, ByRef date_to As Date)
        ' Any day picked gives the month's 1st through its last day. A day in a 30-day month
        ' yields the 1st and the 30th, and adding one month then subtracting one day gives the
        ' 28th or 29th for February.
        date_from = New Date(DateTimePickerFrom.Value.Year, DateTimePickerFrom.Value.Month, 1)
        date_to = date_from.AddMonths(1).AddDays(-1)
    End Sub

    ''' <summary>
    ''' Fills the DataSet from the database and shows it. Returns False when the client is missing
    ''' or the period is reversed.
    ''' </summary>
    Public Function ShowReport() As Boolean
        Try
            If idclient = "" OrElse idclient = "0" Then
                MsgBox("Select a client first.", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            Dim date_from, date_to As Date
            GetPeriod(date_from, date_to)
            ' GetPeriod here always returns an end after its start, so this test does not stop the
            ' report.
            If date_to < date_from Then
                MsgBox("The period end is before its start.", MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
            ' Clear empties all tables, so a previous client's rows do not remain.
            myDataSet.Clear()
            Fill_StatementClient(myDataSet.Clients, idclient, client_code, account_name)
            ' An empty type is passed where other statements pass CREDIT or DEBIT, and the result
            ' goes to the single ClientStatement table.
            Fill_StatementAccounts(myDataSet.ClientStatement, idclient, date_from, date_to, "")
            Fill_StatementLoans(myDataSet.LoanStatement, idclient, client_code, date_from, date_to)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportClientStatement3.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_Clients", CType(myDataSet.Clients, DataTable)))
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_ClientStatement", CType(myDataSet.ClientStatement, DataTable)))
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_LoanStatement", CType(myDataSet.LoanStatement, DataTable)))
            Dim params As New List(Of Microsoft.Reporting.WinForms.ReportParameter)
            ' The derived dates are passed as MM/dd/yyyy text, and the names must match the
            ' embedded report's parameters.
            params.Add(New Microsoft.Reporting.WinForms.ReportParameter("date_from", date_from.ToString("MM/dd/yyyy")))
            params.Add(New Microsoft.Reporting.WinForms.ReportParameter("date_to", date_to.ToString("MM/dd/yyyy")))
            ReportViewer1.LocalReport.SetParameters(params)
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            ' Errors go through ErrorMessage, and the method returns False.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

End Class
