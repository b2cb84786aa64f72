' Shows one client's loan statement, with no date range. The caller sets the three write-only
' properties first, and Shown labels the client and calls ShowReport. ShowReport checks only the
' client, clears myDataSet, and fills the client, current loan, loan history and co-maker history
' tables. It then binds the four tables to the embedded report, and Refresh reruns it.
Imports MySql.Data.MySqlClient

''' <summary>
''' Client Statement - Loans: fills dsClientLedger (LoanCurrent, LoanHistory, CoMakerHistory) for the client passed in and hands it to the
''' report viewer. Set idclient_pass, client_code_pass and account_name_pass before ShowDialog.
''' </summary>
Public Class frmReportClientStatement2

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

    ''' <summary>
    ''' Runs once, after the window appears, so the properties must be set before ShowDialog; later
    ''' changes need Refresh.
    ''' </summary>
    Private Sub frmReportClientStatement2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LabelClient.Text = client_code & "  " & account_name
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    ''' <summary>
    ''' Fills the DataSet from the database and shows it. Returns False when the client is missing
    ''' or the period is reversed.
    ''' </summary>
    Public Function ShowReport() As Boolean
        Try
            ' Nothing compares equal to "" in VB, so a client that was never set is also caught.
            If idclient = "" OrElse idclient = "0" Then
                MsgBox("Select a client first.", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            ' Clear empties all tables, so rows of a previous client do not remain.
            myDataSet.Clear()
            Fill_StatementClient(myDataSet.Clients, idclient, client_code, account_name)
            ' One call fills three tables for the client's whole history; no period is passed, so
            ' this form has no date check.
            Fill_StatementLoanList(myDataSet.LoanCurrent, myDataSet.LoanHistory, myDataSet.CoMakerHistory, idclient)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportClientStatement2.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_Clients", CType(myDataSet.Clients, DataTable)))
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_LoanCurrent", CType(myDataSet.LoanCurrent, DataTable)))
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_LoanHistory", CType(myDataSet.LoanHistory, DataTable)))
            ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsClientLedger_CoMakerHistory", CType(myDataSet.CoMakerHistory, DataTable)))
            ' No report parameters are set here, unlike the dated statements.
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

End Class
