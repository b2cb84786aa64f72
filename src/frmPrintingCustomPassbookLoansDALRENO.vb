' Lays out a loan passbook page for printing. The caller sets the write-only properties, and the
' Refresh button runs RefreshReport. RefreshReport loads the page settings, builds rows with
' ProcessData2 and binds them to a local RDLC report along with font parameters. ProcessData2
' writes one blank row, then spacer rows up to the starting line, then formatted grid rows from
' the one dated doc_date_capcon onward until both pages are full, adding the center-fold rows
' once. The page and fold fields and center_fold_done are shared between these steps, so the
' settings must be loaded before rows are built. Two further routines build a running-balance
' transaction layout using the same spacing rules.
Imports Microsoft.Reporting.WinForms

Public Class frmPrintingCustomPassbookLoansDALRENO

    ''' <summary>
    ''' Grid that supplies the capcon and loan rows; ProcessData2 reads its doc_date, capcon,
    ''' withdrawal, balance_capcon, loan, payment and balance_loan cells by name.
    ''' </summary>
    Dim dgv_capconloan As DataGridView
    Dim capconloan As DataSet
    ''' <summary>
    ''' Compared with each grid row's doc_date cell; the first equal row and every row after it are
    ''' printed.
    ''' </summary>
    Dim doc_date_capcon As String
    Dim idloan As String
    Dim short_name As String

    Dim dgvTrandet As DataGridView
    Dim idtran As String
    Dim client_code As String
    Dim account_name As String
    Dim idaccount_register As String
    ''' <summary>
    ''' Passbook line on which printing starts; it is converted to a number when read, so it must
    ''' hold digits. Every line before it becomes a spacer row.
    ''' </summary>
    Dim line_number As String
    ''' <summary>
    ''' Matched against the idtrandet_loan or idtrandet value of each transaction row to pick the
    ''' first printed row.
    ''' </summary>
    Dim idtrandet As String
    ''' <summary>
    ''' page_1_line, page_2_line, center_fold and starting_line are overwritten by RefreshReport
    ''' from GetPrintingParameters, so values passed through their properties last only until the
    ''' next refresh.
    ''' </summary>
    Dim page_1_line As String
    Dim page_2_line As String
    Dim center_fold As String
    Dim starting_line As String

    ''' <summary>
    ''' Stored by their properties, but RefreshReport takes the report font from GetPrintingValues
    ''' instead.
    ''' </summary>
    Dim printing_font_size As String
    Dim printing_font_style As String

    ''' <summary>
    ''' Every setter takes Object and relies on implicit conversion to the field's type, so a grid
    ''' or dataset setter given another kind of object throws at assignment rather than when the
    ''' report is built.
    ''' </summary>
    WriteOnly Property dgv_capconloan_pass() As Object
        Set(ByVal value As Object)
            dgv_capconloan = value
        End Set
    End Property
    WriteOnly Property capconloan_pass() As Object
        Set(ByVal value As Object)
            capconloan = value
        End Set
    End Property
    WriteOnly Property doc_date_capcon_pass() As Object
        Set(ByVal value As Object)
            doc_date_capcon = value
        End Set
    End Property
    WriteOnly Property idloan_pass() As Object
        Set(ByVal value As Object)
            idloan = value
        End Set
    End Property
    WriteOnly Property short_name_pass() As Object
        Set(ByVal value As Object)
            short_name = value
        End Set
    End Property

    WriteOnly Property dgvTrandet_pass() As Object
        Set(ByVal value As Object)
            dgvTrandet = value
        End Set
    End Property
    WriteOnly Property idtran_pass() As Object
        Set(ByVal value As Object)
            idtran = value
        End Set
    End Property
    WriteOnly Property client_code_pass() As Object
        Set(ByVal value As Object)
            client_code = value
        End Set
    End Property
    WriteOnly Property account_name_pass() As Object
        Set(ByVal value As Object)
            account_name = value
        End Set
    End Property
    WriteOnly Property idaccount_register_pass() As Object
        Set(ByVal value As Object)
            idaccount_register = value
        End Set
    End Property
    WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property
    WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            idtrandet = value
        End Set
    End Property
    WriteOnly Property page_1_line_pass() As Object
        Set(ByVal value As Object)
            page_1_line = value
        End Set
    End Property
    WriteOnly Property page_2_line_pass() As Object
        Set(ByVal value As Object)
            page_2_line = value
        End Set
    End Property

    WriteOnly Property center_fold_pass() As Object
        Set(ByVal value As Object)
            center_fold = value
        End Set
    End Property
    WriteOnly Property starting_line_pass() As Object
        Set(ByVal value As Object)
            starting_line = value
        End Set
    End Property

    WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            printing_font_size = value
        End Set
    End Property
    WriteOnly Property printing_font_style_pass() As Object
        Set(ByVal value As Object)
            printing_font_style = value
        End Set
    End Property

    Dim dsLoan As DataSet
    WriteOnly Property dsLoan_pass() As Object
        Set(ByVal value As Object)
            dsLoan = value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Records whether the center-fold blank rows were already added in the current build; each
    ''' processing routine sets it to False first, so the fold is inserted at most once per build.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    Private Sub RefreshReport()
        Try
            ' The wait cursor plus DoEvents lets the cursor change paint before the slow report
            ' work starts.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Reset and Clear drop the previous definition and data sources, so a repeated refresh
            ' does not stack a second data source onto the report.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Loans"

            ' Fixed local path; this report must define the two parameters set below, since
            ' SetParameters throws for a name the report lacks and the catch then shows the
            ' message.
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingPassbookLoansDALRENO.rdlc"


            'get the printing parameters
            Dim myPara As New PRINTING_PARAMETERS
            ' Settings for LOAN PASSBOOK replace the four page fields before ProcessData2 reads
            ' them; building the rows first would lay the page out with stale values.
            myPara = GetPrintingParameters("LOAN PASSBOOK")

            page_1_line = myPara.page_1
            page_2_line = myPara.page_2
            center_fold = myPara.center_fold
            starting_line = myPara.starting_line

            'retrieve and process data
            ProcessData2()

            Dim rparam1 As ReportParameter
            Dim rparam2 As ReportParameter

            ' Font values come from the CUSTOM LOAN PASSBOOK setup, the same key that
            ' ButtonPrintingSetup edits, so a change made there shows on the next refresh.
            printing_para = GetPrintingValues("CUSTOM LOAN PASSBOOK", "CUSTOM LOAN PASSBOOK")
            rparam1 = New ReportParameter("printing_font_size", printing_para.font_size)
            rparam2 = New ReportParameter("printing_font_style", printing_para.font_name)

            ' Each call sets one parameter; the font name goes into the parameter called
            ' printing_font_style.
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam1})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {rparam2})

            ReportViewer1.ShowProgress = True

            Dim rd1 As ReportDataSource = New ReportDataSource
            rd1.Name = "dsCapconPassbook_CapconLoan"
            ' Binds the typed dataset table itself, so the rows ProcessData2 added are the ones
            ' the viewer renders.
            rd1.Value = myDataSetProcessed.Tables("CapconLoan")

            Me.ReportViewer1.LocalReport.DataSources.Add(rd1)

            ' Print layout shows page boundaries as they will print, which is what matters when
            ' checking line positions on the passbook.
            Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            Me.ReportViewer1.ZoomMode = ZoomMode.Percent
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
        ' Prints the report as it was last refreshed; ProcessData2 is not rerun here, so changed
        ' checkboxes take effect only after Refresh.
        Me.ReportViewer1.PrintDialog()
    End Sub

    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Putting focus on Refresh each time the form is activated lets Enter or Space run the
        ' report straight away.
        ButtonRefresh.Focus()
    End Sub

    Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim dsTrandet As New DataSet
    ''' <summary>
    ''' One typed dataset is reused across refreshes; ProcessData2 clears its first table before
    ''' adding rows.
    ''' </summary>
    Dim myDataSetProcessed As New dsCapconPassbook

    Private Sub ProcessData2()
        Try
            'clear dataset
            myDataSetProcessed.Tables(0).Clear()

            Dim xFlag As Boolean = False
            Dim xAmount As Double = 0
            ' Starting line from the caller; it numbers the printed rows and, once it passes
            ' page_1_line, triggers the center fold.
            Dim xLineNumber As Integer = line_number

            center_fold_done = False

            ' Last line that fits on the two pages. For example, 12 lines on page 1 plus 12 on
            ' page 2 gives 24, and the row loop stops once xLineNumber passes it.
            Dim recent_line_number As Integer = CDbl(page_1_line) + CDbl(page_2_line)

            ' An empty grid adds nothing, which leaves the cleared table empty.
            If dgv_capconloan.Rows.Count > 0 Then

                ' Header mode writes a single row of column captions and returns before any
                ' spacing, whatever the starting line; the local line_number declared inside
                ' shadows the field only in this branch.
                If CheckBoxHeaderOnly.Checked = True Then
                    'header line
                    Dim line_number As String = "LN"
                    Dim doc_date As String = "DATE"
                    Dim capcon_caption As String = "CAPCON"
                    Dim withdrawal As String = "W/DRW"
                    Dim balance_capcon As String = "BALANCE"
                    Dim loan As String = "LOAN"
                    Dim payment As String = "PAY"
                    Dim balance_loan As String = "BALANCE"

                    Dim NewRow As DataRow
                    NewRow = myDataSetProcessed.Tables(0).NewRow
                    NewRow("line_number") = line_number
                    NewRow("doc_date") = doc_date
                    NewRow("capcon") = capcon_caption
                    NewRow("withdrawal") = withdrawal
                    NewRow("balance_capcon") = balance_capcon
                    NewRow("loan") = loan
                    NewRow("payment") = payment
                    NewRow("balance_loan") = balance_loan
                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)

                    Exit Sub

                Else 'detail
                    Dim iloop As Integer
                    ' Runs once, so exactly one blank row always sits above the spacer rows and
                    ' the detail lines.
                    For iloop = 1 To 1
                        Dim NewRow As DataRow
                        NewRow = myDataSetProcessed.Tables(0).NewRow
                        NewRow("line_number") = " "
                        myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                    Next

                    If line_number > 1 Then
                        For iloop = 1 To line_number - 1
                            'CENTER FOLD
                            If center_fold_done = False AndAlso iloop > page_1_line Then
                                Dim jloop As Integer
                                ' center_fold is the count of blank rows covering the fold between
                                ' the pages; a value of zero or less adds none but still marks the
                                ' fold done.
                                For jloop = 1 To center_fold
                                    Dim NewRow As DataRow
                                    NewRow = myDataSetProcessed.Tables(0).NewRow
                                    NewRow("line_number") = " "
                                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                                Next
                                center_fold_done = True
                            End If

                            Dim NewRow2 As DataRow
                            NewRow2 = myDataSetProcessed.Tables(0).NewRow
                            ' Spacer rows set doc_date to a space, while the top and fold rows set
                            ' line_number; either way the row only holds a line's place.
                            NewRow2("doc_date") = " "
                            myDataSetProcessed.Tables(0).Rows.Add(NewRow2)
                        Next

                    End If

                    ' These are reset for each printed row below, so values from one row never
                    ' carry into the next.
                    Dim doc_date As String = ""
                    Dim capcon As String = ""
                    Dim withdrawal As String = ""
                    Dim balance_capcon As String = ""

                    Dim loan As String = ""
                    Dim payment As String = ""
                    Dim balance_loan As String = ""

                    For iloop = 0 To dgv_capconloan.Rows.Count - 1
                        ' Only printed rows count, because xLineNumber advances only after xFlag
                        ' is set. With start 5 and 24 lines, at most 20 grid rows print, and the
                        ' rest wait for the next page.
                        If xLineNumber > recent_line_number Then Exit For 'go to the next page if

                        ' Once a row's date matches, xFlag stays True, so every later row prints
                        ' even if its date differs; if no row matches, only the blank and spacer
                        ' rows are produced.
                        If doc_date_capcon = dgv_capconloan.Rows(iloop).Cells("doc_date").Value Then
                            xFlag = True
                        End If

                        If xFlag = True Then
                            'CENTER FOLD
                            If center_fold_done = False AndAlso xLineNumber > page_1_line Then
                                Dim jloop As Integer
                                For jloop = 1 To center_fold
                                    Dim NewRow As DataRow
                                    NewRow = myDataSetProcessed.Tables(0).NewRow
                                    NewRow("line_number") = " "
                                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                                Next
                                center_fold_done = True
                            End If

                            doc_date = ""
                            capcon = ""
                            withdrawal = ""
                            balance_capcon = ""
                            loan = ""
                            payment = ""
                            balance_loan = ""

                            doc_date = Format(dgv_capconloan.Rows(iloop).Cells("doc_date").Value, "MM/dd/yy")
                            ' Amounts get two decimals with negatives in parentheses, e.g. -1234.5
                            ' gives (1,234.50) where the regional setting groups digits. A DBNull
                            ' cell fails the conversion; the catch shows the message and empties the
                            ' table.
                            capcon = FormatNumber(dgv_capconloan.Rows(iloop).Cells("capcon").Value, 2, TriState.True, TriState.True)
                            withdrawal = FormatNumber(dgv_capconloan.Rows(iloop).Cells("withdrawal").Value, 2, TriState.True, TriState.True)
                            balance_capcon = FormatNumber(dgv_capconloan.Rows(iloop).Cells("balance_capcon").Value, 2, TriState.True, TriState.True)

                            loan = FormatNumber(dgv_capconloan.Rows(iloop).Cells("loan").Value, 2, TriState.True, TriState.True)
                            payment = FormatNumber(dgv_capconloan.Rows(iloop).Cells("payment").Value, 2, TriState.True, TriState.True)
                            balance_loan = FormatNumber(dgv_capconloan.Rows(iloop).Cells("balance_loan").Value, 2, TriState.True, TriState.True)

                            Dim newRow1 As DataRow = myDataSetProcessed.Tables(0).NewRow()

                            ' No-capcon mode prints 0.00 in the three capcon columns, while the
                            ' loan figures still come from the grid.
                            If CheckBoxNoCapCon.Checked = True Then
                                newRow1("capcon") = "0.00"
                                newRow1("withdrawal") = "0.00"
                                newRow1("balance_capcon") = "0.00"
                            Else
                                newRow1("capcon") = capcon
                                newRow1("withdrawal") = withdrawal
                                newRow1("balance_capcon") = balance_capcon
                            End If

                            newRow1("doc_date") = doc_date

                            newRow1("loan") = loan
                            newRow1("payment") = payment
                            newRow1("balance_loan") = balance_loan

                            ' The printed line number is the counter, so numbering continues from
                            ' the caller's starting line.
                            newRow1("line_number") = xLineNumber.ToString
                            myDataSetProcessed.Tables(0).Rows.Add(newRow1)

                            xLineNumber += 1

                        End If

                    Next

                End If
            End If

        Catch ex As Exception
            ' Any failure, such as a non-numeric page setting or a cell that cannot be formatted,
            ' shows the message and empties the table, so the report renders blank instead of as a
            ' partial page.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables(0).Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the transaction layout from dgvTrandet with the same blank, spacer and fold rows as
    ''' ProcessData2. It then adds a row for each transaction from the one whose idtrandet_loan
    ''' equals idtrandet, with debit, credit, running balance, interest, payment, principal and
    ''' service columns.
    ''' </summary>
    Private Sub ProcessData2_1()
        Try
            Dim xFlag As Boolean = False
            Dim xAmount As Double = 0
            Dim xLineNumber As Integer = line_number

            center_fold_done = False

            Dim recent_line_number As Integer = CDbl(page_1_line) + CDbl(page_2_line)

            myDataSetProcessed.Tables("PassbookLoans").Clear()

            'trandet
            If dgvTrandet.Rows.Count > 0 Then

                ' Header mode writes one caption row, in which the LOAN and PAYMENT captions land
                ' in the debit and credit columns, and then returns.
                If CheckBoxHeaderOnly.Checked = True Then
                    'header line
                    Dim line_number As String = "LN"
                    Dim doc_date As String = "DATE"
                    Dim doc_num As String = "REF#"

                    Dim loan As String = "LOAN"
                    Dim payment As String = "PAYMENT"
                    Dim balance As String = "BALANCE"
                    Dim interest As String = "INTEREST"
                    Dim check_in As String = "C"
                    Dim teller As String = "TID"
                    Dim total As String = "TOTAL PAY"
                    Dim principal As String = "PRINCIPAL"
                    Dim service_fee As String = "SERVICE"

                    Dim NewRow As DataRow
                    NewRow = myDataSetProcessed.Tables(0).NewRow
                    NewRow("line_number") = line_number
                    NewRow("doc_date") = doc_date
                    NewRow("doc_num") = doc_num
                    NewRow("debit") = loan
                    NewRow("credit") = payment
                    NewRow("balance") = balance

                    NewRow("interest") = interest
                    NewRow("check_in") = check_in
                    NewRow("teller") = teller

                    NewRow("total_pay") = total
                    NewRow("principal") = principal
                    NewRow("service_fee") = service_fee

                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)

                    Exit Sub

                Else 'detail
                    Dim iloop As Integer
                    For iloop = 1 To 1
                        Dim NewRow As DataRow
                        NewRow = myDataSetProcessed.Tables(0).NewRow
                        NewRow("line_number") = " "
                        myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                    Next

                    If line_number > 1 Then
                        For iloop = 1 To line_number - 1
                            'CENTER FOLD
                            If center_fold_done = False AndAlso iloop > page_1_line Then
                                Dim jloop As Integer
                                For jloop = 1 To center_fold
                                    Dim NewRow As DataRow
                                    NewRow = myDataSetProcessed.Tables(0).NewRow
                                    NewRow("line_number") = " "
                                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                                Next
                                center_fold_done = True
                            End If

                            Dim NewRow2 As DataRow
                            NewRow2 = myDataSetProcessed.Tables(0).NewRow
                            NewRow2("doc_date") = " "
                            myDataSetProcessed.Tables(0).Rows.Add(NewRow2)
                        Next

                    End If

                    Dim doc_date As String
                    Dim doc_num As String
                    Dim debit As String
                    Dim credit As String
                    Dim nbalance As String
                    Dim interest As String
                    Dim check_in As String
                    Dim CheckinBank As String
                    Dim mytext As String

                    Dim doc_type As String
                    Dim debit_amount As Double
                    Dim credit_amount As Double

                    Dim payment_loan As String
                    Dim principal_loan As String
                    Dim service_loan As String

                    For iloop = 0 To dgvTrandet.Rows.Count - 1
                        If xLineNumber > recent_line_number Then Exit For 'go to the next page if

                        ' Dates here use dashes in MM-dd-yy form, unlike the slash format in
                        ' ProcessData2.
                        doc_date = Format(dgvTrandet.Rows(iloop).Cells("doc_date").Value, "MM-dd-yy")
                        doc_type = dgvTrandet.Rows(iloop).Cells("doc_type_loan").Value
                        doc_num = Trim(dgvTrandet.Rows(iloop).Cells("doc_num_loan").Value)

                        ' Amounts are rounded to cents before they feed the running balance, so
                        ' the balance matches the printed figures.
                        debit_amount = Math.Round(dgvTrandet.Rows(iloop).Cells("debit_loan").Value, 2)
                        credit_amount = Math.Round(dgvTrandet.Rows(iloop).Cells("credit_loan").Value, 2)

                        check_in = ""
                        ' The teller column holds gsUserInitial on every row, not a value from the
                        ' grid.
                        CheckinBank = gsUserInitial
                        debit = ""
                        credit = ""
                        nbalance = ""

                        ' Interest, payment, principal and service are rounded and then formatted
                        ' with two decimals, digit grouping and parentheses for negatives; a
                        ' DBNull cell fails the rounding and ends the routine in the catch.
                        interest = FormatNumber(Math.Round(dgvTrandet.Rows(iloop).Cells("interest_loan").Value, 2), 2, TriState.True, TriState.True)

                        mytext = ""
                        payment_loan = FormatNumber(Math.Round(dgvTrandet.Rows(iloop).Cells("payment").Value, 2), 2, TriState.True, TriState.True)
                        principal_loan = FormatNumber(Math.Round(dgvTrandet.Rows(iloop).Cells("principal_loan").Value, 2), 2, TriState.True, TriState.True)

                        service_loan = FormatNumber(Math.Round(dgvTrandet.Rows(iloop).Cells("service").Value, 2), 2, TriState.True, TriState.True)

                        ' check_in stays blank when the cell is DBNull.
                        If Not IsDBNull(dgvTrandet.Rows(iloop).Cells("check_in_loan").Value) Then
                            check_in = dgvTrandet.Rows(iloop).Cells("check_in_loan").Value
                        End If

                        ' xAmount accumulates over every row read, including rows before the
                        ' matching one, so the first printed balance already carries earlier
                        ' activity. For example, a debit of 1,000.00 followed by a credit of
                        ' 250.00 prints balances of 1,000.00 and then 750.00.
                        xAmount += Math.Round(debit_amount - credit_amount, 2)
                        ' IIf evaluates both branches; a zero amount prints as a blank cell rather
                        ' than 0.00.
                        debit = IIf(debit_amount = 0, "", FormatNumber(debit_amount, 2, TriState.True, TriState.True))
                        credit = IIf(credit_amount = 0, "", FormatNumber(credit_amount, 2, TriState.True, TriState.True))
                        nbalance = FormatNumber(xAmount, 2, TriState.True, TriState.True)

                        mytext = xLineNumber.ToString.PadLeft(2, " ") & " "
                        mytext += doc_date.PadLeft(9, " ") & " "
                        mytext += doc_num.PadLeft(10, " ") & " "
                        mytext += debit.PadLeft(10, " ") & " "
                        mytext += credit.PadLeft(10, " ") & " "
                        mytext += nbalance.PadLeft(11, " ") & " "

                        mytext += check_in.PadLeft(2, " ") & " "
                        mytext += CheckinBank.PadLeft(3, " ")

                        ' Same latch as ProcessData2: the first row with the matching id and every
                        ' later row are printed.
                        If idtrandet = dgvTrandet.Rows(iloop).Cells("idtrandet_loan").Value Then
                            xFlag = True
                        End If

                        If xFlag = True Then

                            'CENTER FOLD
                            If center_fold_done = False AndAlso xLineNumber > page_1_line Then
                                Dim jloop As Integer
                                For jloop = 1 To center_fold
                                    Dim NewRow As DataRow
                                    NewRow = myDataSetProcessed.Tables(0).NewRow
                                    NewRow("line_number") = " "
                                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                                Next
                                center_fold_done = True
                            End If

                            Dim newRow1 As DataRow
                            newRow1 = myDataSetProcessed.Tables(0).NewRow
                            newRow1("line_number") = xLineNumber.ToString
                            newRow1("doc_date") = doc_date
                            newRow1("doc_num") = doc_num
                            newRow1("debit") = debit
                            newRow1("credit") = credit
                            newRow1("balance") = nbalance

                            newRow1("interest") = interest
                            newRow1("check_in") = check_in
                            newRow1("teller") = CheckinBank

                            ' The three extra figures fill the total_pay, principal and
                            ' service_fee columns of the layout.
                            newRow1("total_pay") = payment_loan
                            newRow1("principal") = principal_loan
                            newRow1("service_fee") = service_loan

                            myDataSetProcessed.Tables(0).Rows.Add(newRow1)

                            xLineNumber += 1

                        End If

                    Next

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same transaction layout from the first table of dsTrandet, reading DataRow items
    ''' by plain column names and leaving out the interest, payment, principal and service columns.
    ''' </summary>
    Private Sub ProcessData2_original()
        Try
            Dim xFlag As Boolean = False
            Dim xAmount As Double = 0
            Dim xLineNumber As Integer = line_number

            center_fold_done = False

            Dim recent_line_number As Integer = CDbl(page_1_line) + CDbl(page_2_line)

            'trandet
            If dsTrandet.Tables(0).Rows.Count > 0 Then

                If CheckBoxHeaderOnly.Checked = True Then
                    'header line
                    Dim line_number As String = "LN"
                    Dim doc_date As String = "DATE"
                    Dim doc_num As String = "REF#"

                    Dim debit As String = "LOAN"
                    Dim credit As String = "PAYMENT"
                    Dim balance As String = "BALANCE"
                    Dim interest As String = "INTEREST"
                    Dim check_in As String = "C"
                    Dim teller As String = "TID"

                    Dim NewRow As DataRow
                    NewRow = myDataSetProcessed.Tables(0).NewRow
                    NewRow("line_number") = line_number
                    NewRow("doc_date") = doc_date
                    NewRow("doc_num") = doc_num
                    NewRow("debit") = debit
                    NewRow("credit") = credit
                    NewRow("balance") = balance

                    NewRow("interest") = interest
                    NewRow("check_in") = check_in
                    NewRow("teller") = teller

                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)

                    Exit Sub

                Else 'detail
                    Dim iloop As Integer
                    For iloop = 1 To 1
                        Dim NewRow As DataRow
                        NewRow = myDataSetProcessed.Tables(0).NewRow
                        NewRow("line_number") = " "
                        myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                    Next

                    If line_number > 1 Then
                        For iloop = 1 To line_number - 1
                            'CENTER FOLD
                            If center_fold_done = False AndAlso iloop > page_1_line Then
                                Dim jloop As Integer
                                For jloop = 1 To center_fold
                                    Dim NewRow As DataRow
                                    NewRow = myDataSetProcessed.Tables(0).NewRow
                                    NewRow("line_number") = " "
                                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                                Next
                                center_fold_done = True
                            End If

                            Dim NewRow2 As DataRow
                            NewRow2 = myDataSetProcessed.Tables(0).NewRow
                            NewRow2("doc_date") = " "
                            myDataSetProcessed.Tables(0).Rows.Add(NewRow2)
                        Next

                    End If

                    Dim doc_date As String
                    Dim doc_num As String
                    Dim debit As String
                    Dim credit As String
                    Dim nbalance As String
                    Dim check_in As String
                    Dim CheckinBank As String
                    Dim mytext As String

                    Dim doc_type As String
                    Dim debit_amount As Double
                    Dim credit_amount As Double

                    For iloop = 0 To dsTrandet.Tables(0).Rows.Count - 1
                        If xLineNumber > recent_line_number Then Exit For 'go to the next page if

                        ' MMM gives the abbreviated month name for the current culture instead of
                        ' a month number.
                        doc_date = Format(dsTrandet.Tables(0).Rows(iloop).Item("doc_date"), "MMM-dd-yy")
                        doc_type = dsTrandet.Tables(0).Rows(iloop).Item("doc_type")
                        doc_num = Trim(dsTrandet.Tables(0).Rows(iloop).Item("doc_num"))

                        debit_amount = Math.Round(dsTrandet.Tables(0).Rows(iloop).Item("debit"), 2)
                        credit_amount = Math.Round(dsTrandet.Tables(0).Rows(iloop).Item("credit"), 2)

                        check_in = ""
                        CheckinBank = gsUserInitial
                        debit = ""
                        credit = ""
                        nbalance = ""
                        mytext = ""

                        If Not IsDBNull(dsTrandet.Tables(0).Rows(iloop).Item("check_in")) Then
                            check_in = dsTrandet.Tables(0).Rows(iloop).Item("check_in")
                        End If

                        ' Running balance as in ProcessData2_1: a debit adds, a credit subtracts,
                        ' over every row read.
                        xAmount += Math.Round(debit_amount - credit_amount, 2)
                        debit = IIf(debit_amount = 0, "", FormatNumber(debit_amount, 2, TriState.True, TriState.True))
                        credit = IIf(credit_amount = 0, "", FormatNumber(credit_amount, 2, TriState.True, TriState.True))
                        nbalance = FormatNumber(xAmount, 2, TriState.True, TriState.True)

                        mytext = xLineNumber.ToString.PadLeft(2, " ") & " "
                        mytext += doc_date.PadLeft(9, " ") & " "
                        mytext += doc_num.PadLeft(10, " ") & " "
                        mytext += debit.PadLeft(10, " ") & " "
                        mytext += credit.PadLeft(10, " ") & " "
                        mytext += nbalance.PadLeft(11, " ") & " "

                        mytext += check_in.PadLeft(2, " ") & " "
                        mytext += CheckinBank.PadLeft(3, " ")

                        ' The idtrandet string is compared with the row's idtrandet item; the
                        ' first equal row starts printing.
                        If idtrandet = dsTrandet.Tables(0).Rows(iloop).Item("idtrandet") Then
                            xFlag = True
                        End If

                        If xFlag = True Then

                            'CENTER FOLD
                            If center_fold_done = False AndAlso xLineNumber > page_1_line Then
                                Dim jloop As Integer
                                For jloop = 1 To center_fold
                                    Dim NewRow As DataRow
                                    NewRow = myDataSetProcessed.Tables(0).NewRow
                                    NewRow("line_number") = " "
                                    myDataSetProcessed.Tables(0).Rows.Add(NewRow)
                                Next
                                center_fold_done = True
                            End If

                            Dim newRow1 As DataRow
                            newRow1 = myDataSetProcessed.Tables(0).NewRow
                            newRow1("line_number") = xLineNumber.ToString
                            newRow1("doc_date") = doc_date
                            newRow1("doc_num") = doc_num
                            newRow1("debit") = debit
                            newRow1("credit") = credit
                            newRow1("balance") = nbalance

                            newRow1("check_in") = check_in
                            newRow1("teller") = CheckinBank
                            myDataSetProcessed.Tables(0).Rows.Add(newRow1)

                            xLineNumber += 1

                        End If

                    Next

                End If
            End If

        Catch ex As Exception
            ' Shows the message only; rows added before the failure stay in the table.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' Both keys match the ones RefreshReport passes to GetPrintingValues, so the setup edited
        ' in this modal dialog is the one the next refresh reads.
        fPrintingSetup.document_type_pass = "CUSTOM LOAN PASSBOOK"
        fPrintingSetup.description_pass = "CUSTOM LOAN PASSBOOK"
        fPrintingSetup.ShowDialog()
    End Sub

    Dim DocType_ID As String = ""
    Dim doc_date As String = ""
    ''' <summary>
    ''' A single setup form instance is held for the life of this form and reused by every setup
    ''' click.
    ''' </summary>
    Dim fPrintingSetup As New frmPrintingSetupPerReport

    ''' <summary>
    ''' Replaced on every refresh by the result of GetPrintingValues.
    ''' </summary>
    Dim printing_para As PRINTING_SETUP_DATA = New PRINTING_SETUP_DATA

    Dim myDataSet As DataSet = New DataSet
End Class
