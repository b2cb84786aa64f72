' Shows a passbook name page (cover) through a local RDLC report in a ReportViewer. Callers fill
' the write-only *_pass properties, and each one only copies its value into a private string
' field. Nothing is rendered until RefreshReport runs from the Refresh button. It resets the
' viewer, looks up font settings, sends each field as a named report parameter and binds the
' PassbookAccounts table. So the properties must be set before Refresh is pressed, and Print only
' prints what the viewer last rendered.
Option Explicit On
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports Microsoft.Reporting.WinForms

Public Class frmPrintingCustomPassbookName
    ''' <summary>
    ''' The setter takes an Object and stores it in a String field, so the value is converted to
    ''' text when it is assigned.
    ''' </summary>
    Public WriteOnly Property telephone_pass() As Object
        Set(ByVal value As Object)
            telephone = value
        End Set
    End Property
    Public WriteOnly Property mobilephone_pass() As Object
        Set(ByVal value As Object)
            mobilephone = value
        End Set
    End Property
    Public WriteOnly Property branch_name_pass() As Object
        Set(ByVal value As Object)
            branch_name = value
        End Set
    End Property
    Public WriteOnly Property group_name_pass() As Object
        Set(ByVal value As Object)
            group_name = value
        End Set
    End Property
    Public WriteOnly Property cluster_name_pass() As Object
        Set(ByVal value As Object)
            cluster_name = value
        End Set
    End Property
    Public WriteOnly Property address1_pass() As Object
        Set(ByVal value As Object)
            address1 = value
        End Set
    End Property
    Public WriteOnly Property address2_pass() As Object
        Set(ByVal value As Object)
            address2 = value
        End Set
    End Property
    Public WriteOnly Property address3_pass() As Object
        Set(ByVal value As Object)
            address3 = value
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
    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property
    Public WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            printing_font_size = value
        End Set
    End Property
    Public WriteOnly Property printing_font_style_pass() As Object
        Set(ByVal value As Object)
            printing_font_style = value
        End Set
    End Property
    Dim telephone As String
    Dim mobilephone As String
    Dim branch_name As String
    Dim group_name As String
    Dim cluster_name As String
    Dim address1 As String
    Dim address2 As String
    Dim address3 As String
    Dim client_code As String
    Dim account_name As String
    Dim line_number As String
    Dim printing_font_size As String
    Dim printing_font_style As String
    Dim center_fold_done As Boolean = True
    Dim myAdapter As New MySqlDataAdapter
    Dim dsTrandet As New DataSet
    ''' <summary>
    ''' The PassbookAccounts table of this typed dataset is the data source the report is bound to
    ''' on every refresh.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookAccounts2
    Dim DocType_ID As String = ""
    Dim doc_date As String = ""
    ''' <summary>
    ''' Replaced on each refresh by the "PASSBOOK COVER" lookup, so the fonts always come from the
    ''' stored printing parameters.
    ''' </summary>
    Dim printing_para As New PRINTING_PARAMETERS
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub RefreshReport()
        Try
            ' DoEvents lets the wait cursor paint before the viewer work blocks the UI thread; the
            ' Finally block restores the cursor even when an exception is caught.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Reset throws away the previous report definition, parameters and data sources, so it
            ' must come before ReportPath and SetParameters or those would be lost.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Name"
            ' The report definition is read from this fixed disk path, so each machine that prints
            ' needs the file at exactly this location.
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookName.rdlc"
            printing_para = GetPrintingParameters("PASSBOOK COVER")
            ' The font size and style sent to the report come from printing_para, not from the
            ' printing_font_size and printing_font_style fields set through the properties.
            Dim rparam_printing_font_size As New ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim rparam_printing_font_style As New ReportParameter("printing_font_style", printing_para.printing_font)
            Dim rparam_client_code As New ReportParameter("client_code", client_code)
            Dim rparam_client_name As New ReportParameter("client_name", account_name)
            Dim rparam_branch_name As New ReportParameter("branch_name", branch_name)
            Dim rparam_group_name As New ReportParameter("group_name", group_name)
            Dim rparam_cluster_name As New ReportParameter("cluster_name", cluster_name)
            Dim rparam_address1 As New ReportParameter("address1", address1)
            Dim rparam_address2 As New ReportParameter("address2", address2)
            Dim rparam_address3 As New ReportParameter("address3", address3)
            Dim rparam_telephone As New ReportParameter("telephone", telephone)
            Dim rparam_mobilephone As New ReportParameter("mobilephone", mobilephone)

            ' Each parameter name must match one declared in the RDLC. If a name is wrong or the
            ' file is missing, SetParameters throws and the Catch skips every later parameter and
            ' the data source.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_printing_font_size})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_printing_font_style})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_client_code})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_client_name})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_branch_name})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_group_name})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_cluster_name})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_address1})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_address2})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_address3})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_telephone})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam_mobilephone})

            ReportViewer1.ShowProgress = True
            Dim rdsReceipt As New Microsoft.Reporting.WinForms.ReportDataSource
            ' This name must equal the dataset name inside the RDLC, or the report cannot find its
            ' rows.
            rdsReceipt.Name = "dsPassbookAccounts2_PassbookAccounts"
            rdsReceipt.Value = myDataSetProcessed.Tables("PassbookAccounts")
            ReportViewer1.LocalReport.DataSources.Add(rdsReceipt)

            ' Print layout shows the page as it will print, which helps when aligning text on a
            ' physical passbook cover.
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            Application.DoEvents()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Dim myDataSet As New DataSet
    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub
    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ' Prints whatever the viewer last rendered, so new property values reach the page only
        ' after Refresh has been pressed.
        ReportViewer1.PrintDialog()
    End Sub
    ''' <summary>
    ''' Putting focus on Refresh each time the form is activated lets the user rebuild the report
    ''' with a single keypress.
    ''' </summary>
    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ButtonRefresh.Focus()
    End Sub
End Class
