' Renders a single check through a local RDLC report and prints it. The caller sets the write-only
' properties (payee names, amount, amount in words, date, CV and check numbers) before the user
' presses Refresh. RefreshReport then decides between the two payee values and whether to add
' asterisks, based on two check boxes. It passes every value to the report as a string parameter.
' Print opens the viewer's print dialog for whatever was last rendered.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

Public Class frmPrintingCustomCheck
    ''' <summary>
    ''' Two payee values are kept; RefreshReport uses the second one only when
    ''' CheckBoxUseAccountName is checked.
    ''' </summary>
    Private ppay_to_pass As String
    Private ppay_to_pass2 As String

    Private pcheck_amount_pass As String
    Private pamount_in_words_pass As String
    ''' <summary>
    ''' Must be a string CDate can parse, otherwise RefreshReport fails and only shows the error
    ''' message.
    ''' </summary>
    Private check_date As String

    Private pcv_number_pass As String
    Private pcheck_number_pass As String



    Private printing_para As PRINTING_PARAMETERS = New PRINTING_PARAMETERS
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet

    ''' <summary>
    ''' Untyped setters take Object and store it into String fields by implicit conversion; all must
    ''' be set before the first refresh.
    ''' </summary>
    WriteOnly Property pay_to_pass()
        Set(ByVal value)
            ppay_to_pass = value
        End Set
    End Property

    WriteOnly Property pay_to_pass2()
        Set(ByVal value)
            ppay_to_pass2 = value
        End Set
    End Property

    WriteOnly Property check_amount_pass()
        Set(ByVal value)
            pcheck_amount_pass = value
        End Set
    End Property

    WriteOnly Property amount_in_words_pass()
        Set(ByVal value)
            pamount_in_words_pass = value
        End Set
    End Property

    WriteOnly Property check_date_pass()
        Set(ByVal value)
            check_date = value
        End Set
    End Property

    WriteOnly Property cv_number_pass()
        Set(ByVal value)
            pcv_number_pass = value
        End Set
    End Property

    WriteOnly Property check_number_pass()
        Set(ByVal value)
            pcheck_number_pass = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub RefreshReport()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Resetting and clearing before assigning the path stops the earlier report state and
            ' data sources from carrying over into this render.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Cash Disbursement"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomCheck2.rdlc"

            printing_para = GetPrintingParameters("CASH DISBURSEMENT")

            Dim amount_to_use As String
            Dim pay_to_use As String
            Dim amount_in_words_to_use As String
            ' With asterisks on, an amount of "1,500.00" becomes "**1,500.00**", and the chosen
            ' payee and words are wrapped the same way; with it off, all three pass through
            ' unchanged.
            If CheckBoxWithAsterisk.Checked Then
                If CheckBoxUseAccountName.Checked Then
                    pay_to_use = "**" & ppay_to_pass2 & "**"
                Else
                    pay_to_use = "**" & ppay_to_pass & "**"
                End If
                amount_to_use = "**" & pcheck_amount_pass & "**"
                amount_in_words_to_use = "**" & pamount_in_words_pass & "**"
            Else
                If CheckBoxUseAccountName.Checked Then
                    pay_to_use = ppay_to_pass2
                Else
                    pay_to_use = ppay_to_pass
                End If
                amount_to_use = pcheck_amount_pass
                amount_in_words_to_use = pamount_in_words_pass
            End If


            ' Reformats the stored date as full month name, two-digit day and four-digit year, for
            ' example "March 05, …".
            Dim test As New ReportParameter("check_date", Format(CDate(check_date), "MMMM dd, yyyy"))
            Dim pay_to As New ReportParameter("pay_to", pay_to_use)
            Dim check_amount As New ReportParameter("check_amount", amount_to_use)
            Dim amount_in_words As New ReportParameter("amount_in_words", amount_in_words_to_use)
            Dim cv_number As New ReportParameter("cv_number", pcv_number_pass)
            Dim check_number As New ReportParameter("check_number", pcheck_number_pass)


            ' Each name must match a parameter defined in the RDLC file, or SetParameters throws
            ' and the catch below reports it.
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {test})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {pay_to})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {check_amount})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {amount_in_words})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {cv_number})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {check_number})


            Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            Me.ReportViewer1.ZoomMode = ZoomMode.Percent
            Application.DoEvents()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        Call RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ' Prints what the viewer currently shows, so check box changes need a Refresh first.
        Me.ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Keeps Refresh focused whenever the form is activated, so a key press re-renders the check.
    ''' </summary>
    Private Sub frmPrintingCustomCheck_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ButtonRefresh.Focus()
    End Sub

End Class
