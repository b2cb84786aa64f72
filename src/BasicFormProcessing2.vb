' Builds a monthly billing-change report by loading released, posted, uncancelled loans for the
' current project together with the lines of one chosen billing statement, then classifying each
' loan and showing the result in an embedded report viewer. The user picks a billing statement
' through a selection dialog, and that choice is stored for the billing query. RefreshReport
' drives the flow: FillData loads both tables, ProcessData walks the loans and writes rows into
' the typed report dataset, and the viewer is bound to that table. FindBilling and
' GetBillingPayment both read the billing table that FillData loaded, so they depend on it running
' first.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Public Class BasicFormProcessing2
    ''' <summary>
    ''' Typed dataset whose first table, BillingChangeReport, receives the processed rows and is
    ''' handed to the report as its data source.
    ''' </summary>
    Dim myDataSetProcessed As New dsBillingChangeReport
    Dim myDataSetClient_Type As New DataSet
    Dim myDataSetLoan As New DataSet
    Dim myDataSetBilling As New DataSet
    ''' <summary>
    ''' Wraps the billing table so FindBilling can look up a loan by idloan; FillData rebinds it on
    ''' every refresh.
    ''' </summary>
    Dim myBindingSourceBilling As New BindingSource
    Dim myDataSetTrandet As New dsPrintingCV
    Dim myBindingSourceTrandet As New BindingSource

    Dim printing_para As PRINTING_PARAMETERS
    ''' <summary>
    ''' Adapter shared by both queries in FillData; its SelectCommand is swapped before each fill.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet

    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    ''' <summary>
    ''' Document id of the billing statement chosen in the selection dialog; the billing query in
    ''' FillData filters on it.
    ''' </summary>
    Dim IDDoc_num_Billing As String = ""

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the report from scratch: the viewer is reset and its data sources cleared so no
    ''' earlier run's data is left bound, and FillData then ProcessData must run before the data
    ''' source is attached, because the attached table is the one ProcessData fills.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.ReportViewer1.Reset()

            Me.ReportViewer1.LocalReport.DataSources.Clear()
            Me.ReportViewer1.LocalReport.DisplayName = "Billing Change Report"
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportBillingChange.rdlc"
            Me.ReportViewer1.LocalReport.EnableExternalImages = True

            ' Font size and style from these printing parameters are passed to the report as the
            ' printing_font_size and printing_font_style parameters below.
            printing_para = GetPrintingParameters("FINANCIAL CONDITION")

            FillData()
            ProcessData()

            Dim myCompanyInfo As New COMPANY_INFO
            myCompanyInfo = GetCompanyInfo()

            Dim paramprintingcompanyname As New ReportParameter("CompanyName", gsProjectName)
            ' The report date shows only month and year of the selected period, for example
            ' "March-2024".
            Dim paramTrandate As ReportParameter = New ReportParameter("Doc_Date", Format(DateTimePicker1.Value, "MMMM-yyyy"))

            Dim param As ReportParameter = New ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim param2 As ReportParameter = New ReportParameter("printing_font_style", printing_para.printing_font)

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramprintingcompanyname})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {paramTrandate})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {param2})

            ReportViewer1.ShowProgress = True

            Dim datasource As New ReportDataSource
            ' This name has to match the dataset name declared inside the embedded report
            ' definition, otherwise the report cannot find its rows.
            datasource.Name = "dsBillingChangeReport_BillingChangeReport"
            datasource.Value = myDataSetProcessed.Tables("BillingChangeReport")
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            Me.ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth

            Application.DoEvents()

            Me.ReportViewer1.RefreshReport()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Me.ReportViewer1.PrintDialog()
    End Sub


    ''' <summary>
    ''' Each time the form becomes active, focus moves to the refresh button so Enter reruns the
    ''' report.
    ''' </summary>
    Private Sub frmPrintingCustomCV_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Loads the two source tables used by ProcessData; any error is shown in a message box and not
    ''' rethrown, so RefreshReport still goes on to ProcessData afterwards.
    ''' </summary>
    Private Sub FillData()

        Dim MySqlcmd As New MySqlCommand

        Try
            Dim iMonth As Integer = 0
            Dim iYear As Integer = 0

            iYear = Year(DateTimePicker1.Value)
            iMonth = Month(DateTimePicker1.Value)

            Dim NumberofDays = Date.DaysInMonth(iYear, iMonth)
            Dim StringNumberofDays As String = NumberofDays.ToString
            Dim LastDate As Date = iYear.ToString & "-" & iMonth.ToString & "-" & StringNumberofDays

            ' Both datasets are emptied first so that each fill below creates the only table in
            ' its dataset, which the rest of the code reads as Tables(0).
            myDataSetLoan.Tables.Clear()
            myDataSetBilling.Tables.Clear()
            myDataSetProcessed.Tables(0).Clear()

            '********************************************************************************************************************************************************'LOAN
            'Table 0
            'myDataSetLoan
            MySqlcmd.Connection = myConn
            ' Timeout is 600 seconds, allowing for a long scan of all loans in the project.
            MySqlcmd.CommandTimeout = 600

            ' Selects only loans of the current project that are posted, released and not
            ' cancelled, sorted by account name so the report rows come out in that order.
            MySqlcmd.CommandText = "select l.idloan, c.client_code, c.account_name, l.terms, l.loan_amount, l.amortization, l.service_fee, l.date_granted, l.maturity, g.trans_code, l.idgl4, c.idclient_type, l.diminishing " & _
                "FROM loan l " & _
                "LEFT JOIN client c ON c.idclient=l.idclient " & _
                "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " & _
                "WHERE l.idproject=@idproject AND l.posted='1'AND l.released='1'AND l.cancelled='0'" & _
                "ORDER BY c.account_name "
            MySqlcmd.Parameters.Clear()
            MySqlcmd.Parameters.AddWithValue("@idproject", ProjectID)
            myAdapter.SelectCommand = MySqlcmd
            myAdapter.Fill(myDataSetLoan, 0)

            '********************************************************************************************************************************************************'BILLING
            'Table 1
            'myDataSetBilling
            MySqlcmd.CommandText = "select td.idtrandet_billingdetail, d.doc_num, td.idgl4, g.short_name, g.gl4_code, td.payment, td.idloan " & _
            "from trandet_billingdetail td " & _
            "left join tran t on td.idtran=t.idtran " & _
            "left join doc_num d on t.iddoc_num=d.iddoc_num " & _
            "left join loan l on td.idloan=l.idloan " & _
            "left join gl4 g on td.idgl4=g.idgl4 " & _
            "where t.iddoc_num=@iddoc_num"
            MySqlcmd.Parameters.Clear()
            MySqlcmd.Parameters.AddWithValue("@iddoc_num", IDDoc_num_Billing)
            myAdapter.SelectCommand = MySqlcmd
            myAdapter.Fill(myDataSetBilling, 0)
            ' Binding the table lets FindBilling search it by idloan.
            myBindingSourceBilling.DataSource = myDataSetBilling.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Classifies each loan for the selected month and appends one report row for each loan kept,
    ''' with an adjustment code: A for a loan granted in that month, C when the balance returned for
    ''' a billed loan is zero or less, and B when a billed loan still has an amount left after the
    ''' billed payments are deducted. Loans that fit none of these go to SkipRecord and produce no
    ''' row.
    ''' </summary>
    Private Sub ProcessData()
        Try
            Dim MyPeriodYear As Integer = 0
            Dim MyPeriodMonth As Integer = 0

            Dim PeriodValue As Date = DateTimePicker1.Value
            MyPeriodYear = Year(DateTimePicker1.Value)
            MyPeriodMonth = Month(DateTimePicker1.Value)

            ' Server time at the start, used to show elapsed time in the status label as rows are
            ' processed.
            Dim dtmNow As Date = GetServerDate()

            ' Starting date shown on every row, taken once from the starting-date picker.
            Dim mystartingdate As String = Format(DateTimePickerStartingDate.Value, "MM-dd-yyyy")

            Dim iCounter As Integer = 0

            Dim iCounter0 As Integer = 0
            Dim TotalRecord As Integer = 0

            Dim j As Integer
            Dim dtmEnded As Date
            Dim mySpan As TimeSpan

            ProgressBar1.Value = 0

            With myDataSetLoan.Tables(0)

                If .Rows.Count > 0 Then
                    TotalRecord = .Rows.Count

                    For j = 0 To .Rows.Count - 1

                        Dim idloan As String = .Rows(j).Item("idloan") & ""
                        Dim idgl4 As String = .Rows(j).Item("idgl4") & ""
                        Dim mytrans_code As String = .Rows(j).Item("trans_code") & ""

                        Dim date_granted As Date = .Rows(j).Item("date_granted")
                        Dim maturity As Date = .Rows(j).Item("maturity")

                        Dim client_type As String = .Rows(j).Item("idclient_type") & ""

                        Dim diminishing As Boolean = .Rows(j).Item("diminishing")

                        Dim monthly_remittance As Double = 0

                        Dim amortization As Double = 0
                        If Not String.IsNullOrEmpty(.Rows(j).Item("amortization")) Then
                            amortization = Math.Round(.Rows(j).Item("amortization"), 2)
                        End If

                        Dim service_fee As Double = 0
                        If Not String.IsNullOrEmpty(.Rows(j).Item("service_fee")) Then
                            service_fee = Math.Round(.Rows(j).Item("service_fee"), 2)
                        End If

                        ' Monthly remittance is amortization plus service fee, each rounded to
                        ' cents; for example 1000.456 and 50 give 1000.46 + 50 = 1050.46, and with
                        ' 12 terms total_amount below becomes 12605.52.
                        monthly_remittance = Math.Round(amortization + service_fee, 2)

                        Dim total_amount As Double = 0
                        Dim terms As Double = 0

                        If Not String.IsNullOrEmpty(.Rows(j).Item("terms")) Then
                            terms = .Rows(j).Item("terms")
                        End If

                        total_amount = (monthly_remittance * terms)

                        '*************************************************************************************************************************************************


                        If CheckBoxSelectClientType.Checked = True Then
                            'Only process if client type is selected, if not, skip this procedure

                            If Not String.IsNullOrEmpty(client_type) Then
                                'will only process if 1 of the client has no client type yet

                                'Only process selected client type when checkboxselectclien_type is checked
                                If Not client_type = ComboBoxClientType.SelectedValue Then
                                    ' With the filter on, a loan whose client type is set but
                                    ' differs from the combo box value is dropped, while a loan
                                    ' with an empty client type is still kept.
                                    GoTo SkipRecord
                                End If

                            End If
                        End If

                        'BEGIN PROCESSING DATA
                        Dim adj_code As String = ""

                        ' A loan granted in the same month and year as the period gets code A
                        ' directly, without being looked up in the billing.
                        If Month(date_granted) = MyPeriodMonth And Year(date_granted) = MyPeriodYear Then 'for New accounts within the month
                            adj_code = "A"
                        Else

                            'Check if the account is included in the last billing as described in the DOU
                            Dim lastbilling_payment As Double = 0

                            ' A loan not granted this month is only considered if it appears on
                            ' the chosen billing statement; otherwise no row is written for it.
                            If FindBilling(idloan) Then
                                lastbilling_payment = Get_ClientLoanBalance_Principal(idloan, idgl4, PeriodValue)
                            Else
                                GoTo SkipRecord
                            End If

                            'If not included in the bill, skip this record, not included in this list
                            'Checks if PREVIOUS BILL is fully paid, 
                            'If stillhas balance, get the ending loan balance of previous billing
                            'then the new beginning balance is equal to the previous bill's ending bal

                            If lastbilling_payment <= 0 Then
                                'account is completed, therefore included in the deduction list
                                adj_code = "C"
                                ' For code C the remittance shown is the balance value itself,
                                ' which is zero or negative here.
                                monthly_remittance = lastbilling_payment
                            Else 'INCLUDED in the last billing

                                Dim thismonth_last_billing_payment As Double = 0
                                If diminishing Then 'Use LOAN BALANCE
                                    ' Diminishing loans deduct billed payments from amortization
                                    ' plus service fee, straight-line loans from amortization
                                    ' alone; for example remittance 1050.46 with billed payments
                                    ' of 500 and 300 leaves 250.46.
                                    thismonth_last_billing_payment = GetBillingPayment(idloan, monthly_remittance)
                                Else 'STRAIGHT LINE use AMORTIZATION
                                    thismonth_last_billing_payment = GetBillingPayment(idloan, amortization)
                                End If

                                'REDUCE the amount of last monthly remittance by the amount que in the last month
                                If thismonth_last_billing_payment = 0 Then
                                    'Account has not yet been billed this month, therefore no payment does not appear on this list
                                    GoTo SkipRecord
                                Else
                                    ' Code B keeps the remaining amount as the row's remittance; a
                                    ' remainder of exactly zero is indistinguishable from "no
                                    ' billing lines" and skips the row.
                                    adj_code = "B"
                                    'For ACCOUNTS not fully paid  from the PREVIOUS billing
                                    monthly_remittance = thismonth_last_billing_payment

                                End If

                            End If

                        End If

                        '*************************************************************************************************
                        Dim InventoryRecord As DataRow = myDataSetProcessed.Tables(0).NewRow
                        InventoryRecord("client_code") = .Rows(j).Item("client_code")
                        InventoryRecord("account_name") = .Rows(j).Item("account_name")
                        InventoryRecord("adj_code") = adj_code
                        InventoryRecord("ded_code") = mytrans_code
                        InventoryRecord("total_amount") = total_amount
                        ' Terms are written as text with no decimals and digit grouping, so 12
                        ' becomes "12".
                        InventoryRecord("terms") = FormatNumber(terms, 0, TriState.True, TriState.True, TriState.UseDefault)

                        InventoryRecord("date_granted") = Format(date_granted, "MM-dd-yyyy")
                        InventoryRecord("starting_date") = mystartingdate

                        InventoryRecord("monthly_remittance") = monthly_remittance

                        ' Every row gets transaction code L.
                        InventoryRecord("trans_code") = "L"


                        myDataSetProcessed.Tables(0).Rows.Add(InventoryRecord)

' Every loan, kept or skipped, reaches this label so the progress counters advance once for each
' row of the loan table.
SkipRecord:
                        iCounter += 1
                        iCounter0 += 1
                        ' Progress is the share of loans handled so far; for example 3 of 8 gives
                        ' 37.5, which CInt rounds to 38.
                        ProgressBar1.Value = CInt(iCounter / TotalRecord * 100)
                        ' The status label and message pump update only once every 100 rows to
                        ' keep the loop from slowing on UI work.
                        If iCounter0 = 100 Then
                            dtmEnded = GetServerDate()
                            mySpan = dtmEnded - dtmNow
                            lblStatus.Text = ProgressBar1.Value & "% " & mySpan.ToString
                            Application.DoEvents()
                            iCounter0 = 0
                        End If
                    Next

                    ' A final update after the loop covers the last group of fewer than 100 rows.
                    dtmEnded = GetServerDate()
                    mySpan = dtmEnded - dtmNow
                    lblStatus.Text = ProgressBar1.Value & "% " & mySpan.ToString
                    Application.DoEvents()

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a billing statement; only documents of the billing statement type are
    ''' offered, and on OK the chosen id is stored for the next refresh while its number is shown in
    ''' the text box.
    ''' </summary>
    Private Sub ButtonBillingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBillingNumber.Click
        Try

            Dim doc_type_pass As String = ""

            doc_type_pass = GetDocTypeID("BILLING STATEMENT")
            Me.fSelectDocumentUsed.iddoc_type_pass = doc_type_pass

            If Me.fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                IDDoc_num_Billing = Me.fSelectDocumentUsed.iddoc_num_return
                Me.TextBoxBLNumber.Text = Me.fSelectDocumentUsed.doc_num_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True when the billing table, through its binding source, holds at least one line for
    ''' the loan; Find returns a negative index when no line matches.
    ''' </summary>
    Private Function FindBilling(ByVal idloan) As Boolean
        FindBilling = False

        Try
            Dim iBilling As Integer = myBindingSourceBilling.Find("idloan", idloan)

            Dim rLoanBalance As Double = 0

            If iBilling >= 0 Then
                FindBilling = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Fills the client type combo box, whose value member idclient_type is what ProcessData
    ''' compares against each loan's client type when the filter is checked.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim myCSDataTable As New DataTable
        ' This local adapter hides the shared field of the same name and is disposed in the
        ' Finally block.
        Dim myAdapter As New MySqlDataAdapter

        Dim mySelectCommand As New MySqlCommand

        Try
            mySelectCommand.Connection = myConn

            mySelectCommand.CommandText = "SELECT idclient_type, client_type FROM client_type"

            myCSDataTable.Clear()
            myAdapter.SelectCommand = mySelectCommand

            myDataSetClient_Type.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Type)

            ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
            ComboBoxClientType.DisplayMember = "client_type"
            ComboBoxClientType.ValueMember = "idclient_type"

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCSDataTable.Dispose()
            myAdapter.Dispose()
            mySelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Client types are loaded once when the form opens, so the filter list exists before any
    ''' refresh.
    ''' </summary>
    Private Sub frmReportBillingChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillDataClient_Client_Type()
    End Sub

    ''' <summary>
    ''' Subtracts the sum of all billed payments for the loan from the given amount and rounds to
    ''' cents; returns 0 when the loan has no billing lines, and empty payment values add nothing.
    ''' </summary>
    Private Function GetBillingPayment(ByVal idloan, ByVal monthly_remittance) As Double
        GetBillingPayment = 0

        Try
            Dim TRANFoundRows() As DataRow

            ' The loan id is placed in quotes inside the filter expression, so it is compared as
            ' text against the idloan column.
            TRANFoundRows = myDataSetBilling.Tables(0).Select("idloan='" & idloan & "'")

            If TRANFoundRows.Count > 0 Then 'If it has payment then deduct the payment on the monthly remittance

                Dim total_payment As Double = 0

                For i As Integer = 0 To TRANFoundRows.Count - 1
                    If Not String.IsNullOrEmpty(TRANFoundRows(i)("payment")) Then
                        total_payment += TRANFoundRows(i)("payment")
                    End If
                Next

                GetBillingPayment = Math.Round(monthly_remittance - total_payment, 2)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function
End Class
