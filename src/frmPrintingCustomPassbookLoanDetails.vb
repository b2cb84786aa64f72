' Shows and prints a passbook loan-details report from a local RDLC file. The caller fills the
' write-only properties before the report is built. The report is built only when Refresh is
' clicked: RefreshReport reloads the report definition and passes seven of the stored values in as
' report parameters. Print opens the viewer's print dialog on whatever the viewer currently holds.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Public Class frmPrintingCustomPassbookLoanDetails
    ''' <summary>
    ''' Each of these fields is filled only through its write-only property, so the caller must set
    ''' them before Refresh is clicked. A field that is never set is still Nothing when the report
    ''' is built.
    ''' </summary>
    Private loan_type As String
    ''' <summary>
    ''' The property has no declared type, so any value passed in is converted to String when stored
    ''' in the field.
    ''' </summary>
    WriteOnly Property loan_type_pass()
        Set(ByVal value)
            loan_type = value
        End Set
    End Property

    Private loan_reference As String
    WriteOnly Property loan_reference_pass()
        Set(ByVal value)
            loan_reference = value
        End Set
    End Property

    Private total_loan As String
    WriteOnly Property total_loan_pass()
        Set(ByVal value)
            total_loan = value
        End Set
    End Property

    Private granted As String
    WriteOnly Property granted_pass()
        Set(ByVal value)
            granted = value
        End Set
    End Property

    Private maturity As String
    WriteOnly Property maturity_pass()
        Set(ByVal value)
            maturity = value
        End Set
    End Property

    Private terms As String
    WriteOnly Property terms_pass()
        Set(ByVal value)
            terms = value
        End Set
    End Property

    Private amortization As String
    WriteOnly Property amortization_pass()
        Set(ByVal value)
            amortization = value
        End Set
    End Property

    Private account_name As String
    WriteOnly Property account_name_pass()
        Set(ByVal value)
            account_name = value
        End Set
    End Property

    Private line_number As String
    WriteOnly Property line_number_pass()
        Set(ByVal value)
            line_number = value
        End Set
    End Property

    Private printing_font_size As String
    WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property

    Private printing_font_style As String
    WriteOnly Property printing_font_style_pass()
        Set(ByVal value)
            printing_font_style = value
        End Set
    End Property

    Private center_fold_done As Boolean = True
    Private myAdapter As New MySqlDataAdapter
    Private dsTrandet As New DataSet
    Private myDataSetProcessed As New dsPassbookAccounts2
    Private DocType_ID As String = ""
    Private doc_date As String = ""
    Private printing_para As PRINTING_PARAMETERS
    Private myDataSet As New DataSet

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the report from scratch each time, so it always shows the latest property values.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the blocking report work starts.
            Application.DoEvents()

            ' Reset discards the earlier report definition and its parameters. That is why the
            ' path and every parameter are assigned again after it.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Loan Details"
            ' The path must be set before SetParameters, because parameters are checked against
            ' the loaded definition. This fixed path must exist on each machine that runs the
            ' form.
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookLoanDetails.rdlc"

            ' Each name here must match a parameter declared in the RDLC. An unknown name makes
            ' SetParameters throw, which ends up in the message box below.
            Dim ReportParameter1 As New ReportParameter("loan_type", loan_type)
            Dim ReportParameter2 As New ReportParameter("loan_reference", loan_reference)
            Dim ReportParameter3 As New ReportParameter("total_loan", total_loan)
            Dim ReportParameter4 As New ReportParameter("granted", granted)
            Dim ReportParameter5 As New ReportParameter("maturity", maturity)
            Dim ReportParameter6 As New ReportParameter("terms", terms)
            Dim ReportParameter7 As New ReportParameter("amortization", amortization)

            ' Each call sets one parameter. Parameters already set by earlier calls stay in place.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter1})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter2})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter3})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter4})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter5})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter6})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportParameter7})

            ReportViewer1.ShowProgress = True
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ' Percent mode sizes the page by the viewer's ZoomPercent value.
            ReportViewer1.ZoomMode = ZoomMode.Percent
            Application.DoEvents()
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Failures are only shown to the user and are not thrown again. The Finally block
            ' restores the cursor whether or not the refresh worked.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrint.Click
        ' Prints the report the viewer has loaded, which only RefreshReport sets up.
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active. With Refresh focused, pressing Enter clicks that
    ''' button.
    ''' </summary>
    Private Sub frmPrintingCustomOR_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Me.ButtonRefresh.Focus()
    End Sub
End Class
