' Builds and shows a loan passbook printout in a ReportViewer for one loan. A caller fills the
' write-only properties with the transaction grid, the loan grid and its selected row, the detail
' id to start from and the starting passbook line. RefreshReport then loads the stored printer
' layout settings, has ProcessData2 fill the PassbookLoans table row by row, and binds that table
' and several report parameters to a local RDLC file. ProcessData2 places rows so they land on
' physical passbook lines: filler rows for lines already used, a block of blank rows for the
' centre fold between the two pages, then one row per transaction until both pages are full. In
' header-only mode it produces a single caption row instead, and RefreshReport adds a loan summary
' parameter.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Public Class frmPrintingCustomPassbookLoans3h
    ''' <summary>
    ''' Each _pass setter takes Object and stores it in a typed private field, so the value is
    ''' converted on assignment and an incompatible value fails there. RefreshReport and
    ''' ProcessData2 read these fields, so they need values before the first refresh.
    ''' </summary>
    WriteOnly Property dgvTrandet_pass As Object
        Set(ByVal value As Object)
            dgvTrandet = value
        End Set
    End Property
    Private dgvTrandet As DataGridView
    WriteOnly Property dgvLoan_pass As Object
        Set(ByVal value As Object)
            dgvLoan = value
        End Set
    End Property
    Private dgvLoan As DataGridView
    ''' <summary>
    ''' Row index into dgvLoan of the loan whose summary is printed in header-only mode.
    ''' </summary>
    WriteOnly Property dgvLoan_row_pass As Object
        Set(ByVal value As Object)
            dgvLoan_row = value
        End Set
    End Property
    Private dgvLoan_row As Integer
    WriteOnly Property idtran_pass As Object
        Set(ByVal value As Object)
            idtran = value
        End Set
    End Property
    Private idtran As String
    WriteOnly Property client_code_pass As Object
        Set(ByVal value As Object)
            client_code = value
        End Set
    End Property
    Private client_code As String
    WriteOnly Property account_name_pass As Object
        Set(ByVal value As Object)
            account_name = value
        End Set
    End Property
    Private account_name As String
    WriteOnly Property idaccount_register_pass As Object
        Set(ByVal value As Object)
            idaccount_register = value
        End Set
    End Property
    Private idaccount_register As String
    ''' <summary>
    ''' Passbook line on which the first new transaction prints. ProcessData2 converts it to
    ''' Integer, so a non-numeric value raises an error there, which ends up in a message box.
    ''' </summary>
    WriteOnly Property line_number_pass As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property
    Private line_number As String
    ''' <summary>
    ''' Transaction detail id at which printing starts. Grid rows before the matching row are not
    ''' printed but still feed the running balance.
    ''' </summary>
    WriteOnly Property idtrandet_pass As Object
        Set(ByVal value As Object)
            idtrandet = value
        End Set
    End Property
    Private idtrandet As String
    ''' <summary>
    ''' The page and fold values passed in here are overwritten by RefreshReport from the stored
    ''' printing parameters before ProcessData2 reads them.
    ''' </summary>
    WriteOnly Property page_1_line_pass As Object
        Set(ByVal value As Object)
            page_1_line = value
        End Set
    End Property
    Private page_1_line As String
    WriteOnly Property page_2_line_pass As Object
        Set(ByVal value As Object)
            page_2_line = value
        End Set
    End Property
    Private page_2_line As String
    WriteOnly Property center_fold_pass As Object
        Set(ByVal value As Object)
            center_fold = value
        End Set
    End Property
    Private center_fold As String
    WriteOnly Property starting_line_pass As Object
        Set(ByVal value As Object)
            starting_line = value
        End Set
    End Property
    Private starting_line As String
    ''' <summary>
    ''' The report receives its font size and style from the printing parameters, not from these two
    ''' fields.
    ''' </summary>
    WriteOnly Property printing_font_size_pass As Object
        Set(ByVal value As Object)
            printing_font_size = value
        End Set
    End Property
    Private printing_font_size As String
    WriteOnly Property printing_font_style_pass As Object
        Set(ByVal value As Object)
            printing_font_style = value
        End Set
    End Property
    Private printing_font_style As String
    WriteOnly Property dsLoan_pass As Object
        Set(ByVal value As Object)
            dsLoan = value
        End Set
    End Property
    Private dsLoan As DataSet
    ''' <summary>
    ''' Shared by the filler loop and the transaction loop in ProcessData2, so the centre fold gap
    ''' is inserted at most once per run. ProcessData2 resets it to False at the start of each run.
    ''' </summary>
    Private center_fold_done As Boolean = True
    Private myAdapter As New MySqlDataAdapter
    Private dsTrandet As New DataSet
    ''' <summary>
    ''' Typed dataset whose PassbookLoans table is the report's only data source. ProcessData2
    ''' refills it on every refresh.
    ''' </summary>
    Private myDataSetProcessed As New dsPassbookLoans
    Private DocType_ID As String = "" : Private doc_date As String = ""
    Private printing_para As New PRINTING_PARAMETERS
    Dim myDataSet As New DataSet

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole report in a fixed order. Reset drops the previous definition, ReportPath
    ''' must be set before SetParameters can match parameter names in the RDLC, and ProcessData2
    ''' must run after the printing parameters are loaded so it uses the configured page sizes.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the slower work starts.
            Application.DoEvents()

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Loans"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookLoans3.rdlc"

            ' Page sizes, fold size and fonts come from the stored settings for this passbook
            ' type, replacing any values passed through the properties. starting_line is loaded,
            ' but line_number still decides where printing starts.
            printing_para = GetPrintingParameters("LOAN PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            ProcessData2()

            ' The font size and style parameters are sent in two separate calls; each call sets
            ' only the parameter it names.
            Dim reppar_printing_font_size As New ReportParameter("printing_font_size", printing_para.printing_font_size) : Dim reppar_printing_font_style As New ReportParameter("printing_font_style", printing_para.printing_font)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {reppar_printing_font_size}) : ReportViewer1.LocalReport.SetParameters(New ReportParameter() {reppar_printing_font_style})

            ' Stays Nothing outside header-only mode, so the report gets no loan summary text and
            ' prints only the transaction rows.
            Dim loanapptext As String = Nothing
            If CheckBoxHeaderOnly.Checked Then
                ' Two-line summary read from the selected loan grid row. The money columns are
                ' shown with two decimals, so 25000 becomes 25,000.00 under the current culture's
                ' grouping.
                loanapptext = "REF: " & dgvLoan.Rows(dgvLoan_row).Cells("doc_num_h").Value & "  " _
                    & "LOAN: " & dgvLoan.Rows(dgvLoan_row).Cells("short_name_h").Value & "  " _
                    & "GRANTED: " & dgvLoan.Rows(dgvLoan_row).Cells("date_granted_h").Value & "  " _
                    & "MATURITY: " & dgvLoan.Rows(dgvLoan_row).Cells("maturity_h").Value & "  " _
                    & "TERMS: " & dgvLoan.Rows(dgvLoan_row).Cells("terms_h").Value & "  " _
                    & "DIM: " & dgvLoan.Rows(dgvLoan_row).Cells("diminishing_h").Value & vbNewLine _
                    & "LOAN AMOUNT: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("loan_amount_h").Value, 2) & "  " _
                    & "AMORTIZATION: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("amortization_h").Value, 2) & "  " _
                    & "PRINCIPAL: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("principal_h").Value, 2) & "  " _
                    & "INTEREST: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("interest_h").Value, 2) & "  " _
                    & "SERVICE FEE: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("service_fee_h").Value, 2)
            End If
            Dim reppar_loan_app_detail As New ReportParameter("loan_app_detail", loanapptext)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {reppar_loan_app_detail})

            ReportViewer1.ShowProgress = True
            Dim dataDummy As New ReportDataSource
            ' This name must match the dataset name declared in the RDLC, or the report cannot
            ' bind the table.
            dataDummy.Name = "dsPassbookLoans_PassbookLoans"
            dataDummy.Value = myDataSetProcessed.Tables("PassbookLoans")
            ReportViewer1.LocalReport.DataSources.Add(dataDummy)

            ' Print layout shows page boundaries, so the operator can check the line placement
            ' against the passbook before printing.
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            Application.DoEvents()

            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Any failure is only shown to the user; the Finally block restores the cursor either
            ' way.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' Prints whatever the viewer currently holds, so a refresh must already have produced the
        ' report.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form is activated, keyboard focus returns to the refresh button, so
        ' pressing Enter re-runs the report.
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Fills PassbookLoans so each row lands on a physical passbook line. First comes one blank
    ''' row, then fillers for the lines already used, then transactions from the row matching
    ''' idtrandet onward. The centre fold gap goes in once, before the first line past page 1.
    ''' Output stops when the line counter passes the combined capacity of both pages.
    ''' </summary>
    Private Sub ProcessData2()
        Try
            Dim firstrow As Boolean = False
            Dim ref_balance As Double = 0
            Dim line_no As Integer = line_number
            center_fold_done = False
            ' Total printable lines over both pages. For example, 20 + 20 gives 40, and
            ' transaction output stops once line_no passes 40.
            Dim available_line As Integer = System.Math.Round(CDbl(page_1_line) + CDbl(page_2_line))

            ' Cleared on every run so that repeated refreshes do not add to earlier rows.
            myDataSetProcessed.Tables("PassbookLoans").Clear()
            Dim RowCtr As Integer
            With dgvTrandet
                ' With no transaction rows nothing is added, even in header-only mode, and the
                ' report shows an empty table.
                If .Rows.Count > 0 Then
                    ' Header-only mode produces one caption row labelling the columns, then
                    ' returns without printing any transaction.
                    If CheckBoxHeaderOnly.Checked Then
                        Dim loan_line_number As String = "LN"
                        Dim loan_doc_date As String = "DATE"
                        Dim loan_doc_num As String = "REF#"
                        Dim loan_debit As String = "LOAN"
                        Dim loan_credit As String = "PRINCIPAL"
                        Dim loan_balance As String = "BALANCE"
                        Dim loan_interest As String = "INTEREST"
                        Dim loan_check_in As String = "C"
                        Dim loan_teller As String = "TID"
                        Dim loan_total_pay As String = "TOTAL PAY"
                        Dim loan_principal As String = "PRINCIPAL"
                        Dim loan_service_fee As String = "SERVICE"
                        Dim loan_fines As String = "FINES"


                        With myDataSetProcessed.Tables(0)
                            Dim myRow As DataRow
                            myRow = .NewRow
                            myRow("line_number") = loan_line_number
                            myRow("doc_date") = loan_doc_date
                            myRow("doc_num") = loan_doc_num
                            myRow("debit") = loan_debit
                            myRow("credit") = loan_credit
                            myRow("balance") = loan_balance
                            myRow("interest") = loan_interest
                            myRow("check_in") = loan_check_in
                            myRow("teller") = loan_teller
                            myRow("total_pay") = loan_total_pay
                            myRow("principal") = loan_principal
                            myRow("service_fee") = loan_service_fee
                            myRow("fines") = loan_fines
                            .Rows.Add(myRow)
                        End With
                        Exit Sub
                    End If

                    'last line of previous page
                    For v = 1 To 1
                        ' One blank row always comes first, ahead of the filler and transaction
                        ' rows.
                        With myDataSetProcessed.Tables(0)
                            Dim myRow As DataRow
                            myRow = .NewRow
                            myRow("line_number") = " "
                            .Rows.Add(myRow)
                        End With
                    Next

                    If line_number > 1 Then
                        'starting_line
                        For v = 1 To line_number - 1
                            'center fold
                            If Not center_fold_done Then
                                ' Once a filler line passes the last line of page 1, the fold rows
                                ' go in before it. For example, page_1_line 20 and line_number 25
                                ' give 20 fillers, then the fold rows, then 4 more fillers.
                                If v > page_1_line Then
                                    For c = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim myRow As DataRow
                                            myRow = .NewRow
                                            myRow("line_number") = " "
                                            .Rows.Add(myRow)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim myRow As DataRow
                                myRow = .NewRow
                                myRow("doc_date") = " "
                                .Rows.Add(myRow)
                            End With
                        Next
                    End If

                    For RowCtr = 0 To .Rows.Count - 1
                        ' This check comes before the start-row test, so rows skipped before
                        ' idtrandet never advance line_no and cannot end the loop early.
                        If line_no > available_line Then
                            Exit For
                        End If

                        ' The date is printed as month-day-two-digit-year, for example 03-07-24.
                        Dim t_doc_date As String = Format(.Rows(RowCtr).Cells("doc_date_h").Value, "MM-dd-yy")
                        Dim t_doc_type As String = .Rows(RowCtr).Cells("doc_type_h").Value
                        Dim t_doc_num As String = Trim(.Rows(RowCtr).Cells("doc_num_hd").Value)
                        Dim t_debit As Double = Math.Round(.Rows(RowCtr).Cells("debit_h").Value, 2)
                        Dim t_credit As Double = Math.Round(.Rows(RowCtr).Cells("credit_h").Value, 2)

                        Dim check_in As String = ""
                        Dim gsUser As String = gsUserInitial
                        Dim ref_debit As String = ""
                        Dim ref_credit As String = ""
                        Dim ref_balance_f As String = ""
                        Dim interest As String = Nothing
                        Dim line As String = ""
                        ' Total payment, principal and service fee always print with two decimals,
                        ' including 0.00.
                        Dim t_total_pay = FormatNumber(Math.Round(.Rows(RowCtr).Cells("payment_h").Value, 2), 2)
                        Dim t_principal = FormatNumber(Math.Round(.Rows(RowCtr).Cells("principal_hd").Value, 2), 2)
                        Dim t_service = FormatNumber(Math.Round(.Rows(RowCtr).Cells("service_h").Value, 2), 2)

                        'print fines
                        Dim fines As String = Nothing
                        ' Zero fines and zero interest stay Nothing, which leaves those report
                        ' cells blank instead of showing 0.00.
                        If Math.Round(.Rows(RowCtr).Cells("fines_h").Value, 2) <> 0 Then
                            fines = FormatNumber(Math.Round(.Rows(RowCtr).Cells("fines_h").Value, 2), 2)
                        End If

                        'print interest
                        If Math.Round(.Rows(RowCtr).Cells("interest_hd").Value, 2) <> 0 Then
                            interest = FormatNumber(Math.Round(.Rows(RowCtr).Cells("interest_hd").Value, 2), 2)
                        End If

                        ' A null check-in cell prints as an empty string.
                        If Not IsDBNull(.Rows(RowCtr).Cells("check_in_h").Value) Then
                            check_in = .Rows(RowCtr).Cells("check_in_h").Value
                        End If
                        ' The running balance counts every grid row from the first one, printed or
                        ' not, so the first printed line already carries the balance of earlier
                        ' transactions. For example, debit 10,000 followed by credit 850 gives
                        ' 9,150.00.
                        ref_balance = ref_balance + System.Math.Round(t_debit - t_credit, 2)

                        ' A zero debit or credit prints as an empty string, so each line shows
                        ' only the side that moved.
                        ref_debit = IIf(t_debit = 0, "", FormatNumber(t_debit, 2))
                        ref_credit = IIf(t_credit = 0, "", FormatNumber(t_credit, 2))
                        ref_balance_f = FormatNumber(ref_balance, 2)

                        line = line_no.ToString.PadLeft(2, " ") & " " & t_doc_date.PadLeft(9, " ") & " " & t_doc_num.PadLeft(10, " ") & " " & ref_debit.PadLeft(10, " ") & " " & ref_credit.PadLeft(10, " ") & " " & ref_balance_f.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & gsUser.PadLeft(3, " ")

                        ' Latches on the row whose detail id matches idtrandet, and every later
                        ' row is printed from then on. If no row matches, nothing follows the
                        ' filler rows.
                        If idtrandet = .Rows(RowCtr).Cells("idtrandet_h").Value Then
                            firstrow = True
                        End If
                        If firstrow Then

                            'center fold
                            If Not center_fold_done Then
                                If line_no > page_1_line Then
                                    For c = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim myRow As DataRow
                                            myRow = .NewRow
                                            myRow("line_number") = " "
                                            .Rows.Add(myRow)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim myRow As DataRow
                                myRow = .NewRow
                                ' The printed line number is the passbook line, not the grid row
                                ' index.
                                myRow("line_number") = line_no.ToString
                                myRow("doc_date") = t_doc_date
                                myRow("doc_num") = t_doc_num
                                myRow("debit") = ref_debit
                                myRow("credit") = ref_credit
                                myRow("balance") = ref_balance_f
                                myRow("interest") = interest
                                myRow("check_in") = check_in
                                myRow("teller") = gsUser
                                myRow("total_pay") = t_total_pay
                                myRow("principal") = t_principal
                                myRow("service_fee") = t_service
                                myRow("fines") = fines
                                .Rows.Add(myRow)
                            End With
                            ' line_no advances only for printed rows, which keeps it aligned with
                            ' the physical passbook lines.
                            line_no = line_no + 1
                        End If


                    Next
                End If
            End With

        Catch ex As Exception
            ' On any error the table is emptied, so a half-built page never reaches the report.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookLoans").Clear()
        End Try


    End Sub

    ''' <summary>
    ''' Builds the same passbook layout from the first table of dsTrandet instead of the grid, with
    ''' fewer columns. It has no interest, payment breakdown or fines, formats the date as
    ''' "MMM-dd-yy", and labels the credit column PAYMENT.
    ''' </summary>
    Private Sub ProcessData2_original()
        Try
            Dim firstrow As Boolean = False
            Dim ref_balance As Double = 0
            Dim line_no As Integer = line_number
            center_fold_done = False
            Dim available_line As Integer = System.Math.Round(CDbl(page_1_line) + CDbl(page_2_line))

            Dim RowCtr As Integer
            With dsTrandet.Tables(0)
                If .Rows.Count > 0 Then
                    ' Header-only mode adds a single caption row covering only the nine columns
                    ' this layout fills.
                    If CheckBoxHeaderOnly.Checked Then
                        Dim loan_line_number As String = "LN"
                        Dim loan_doc_date As String = "DATE"
                        Dim loan_doc_num As String = "REF#"
                        Dim loan_debit As String = "LOAN"
                        Dim loan_credit As String = "PAYMENT"
                        Dim loan_balance As String = "BALANCE"
                        Dim loan_interest As String = "INTEREST"
                        Dim loan_check_in As String = "C"
                        Dim loan_teller As String = "TID"

                        With myDataSetProcessed.Tables(0)
                            Dim myRow As DataRow
                            myRow = .NewRow
                            myRow("line_number") = loan_line_number
                            myRow("doc_date") = loan_doc_date
                            myRow("doc_num") = loan_doc_num
                            myRow("debit") = loan_debit
                            myRow("credit") = loan_credit
                            myRow("balance") = loan_balance
                            myRow("interest") = loan_interest
                            myRow("check_in") = loan_check_in
                            myRow("teller") = loan_teller
                            .Rows.Add(myRow)
                        End With
                        Exit Sub
                    End If

                    'last line of previous page
                    For v = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim myRow As DataRow
                            myRow = .NewRow
                            myRow("line_number") = " "
                            .Rows.Add(myRow)
                        End With
                    Next

                    If line_number > 1 Then
                        'starting_line
                        For v = 1 To line_number - 1
                            'center fold
                            If Not center_fold_done Then
                                If v > page_1_line Then
                                    For c = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim myRow As DataRow
                                            myRow = .NewRow
                                            myRow("line_number") = " "
                                            .Rows.Add(myRow)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim myRow As DataRow
                                myRow = .NewRow
                                myRow("doc_date") = " "
                                .Rows.Add(myRow)
                            End With
                        Next
                    End If

                    ' Stops at the same two-page capacity, checked before the start-row test.
                    For RowCtr = 0 To .Rows.Count - 1
                        If line_no > available_line Then
                            Exit For
                        End If

                        Dim t_doc_date As String = Format(.Rows(RowCtr)("doc_date"), "MMM-dd-yy")
                        Dim t_doc_type As String = .Rows(RowCtr)("doc_type")
                        Dim t_doc_num As String = Trim(.Rows(RowCtr)("doc_num"))
                        Dim t_debit As Double = Math.Round(.Rows(RowCtr)("debit"), 2)
                        Dim t_credit As Double = Math.Round(.Rows(RowCtr)("credit"), 2)
                        Dim check_in As String = ""
                        Dim teller As String = gsUserInitial
                        Dim ref_debit As String = ""
                        Dim ref_credit As String = ""
                        Dim ref_balance_f As String = ""
                        Dim line As String = ""
                        If Not IsDBNull(.Rows(RowCtr)("check_in")) Then
                            check_in = .Rows(RowCtr)("check_in")
                        End If
                        ' The running balance again counts every row from the first, so earlier
                        ' transactions are included in the first printed balance.
                        ref_balance = ref_balance + System.Math.Round(t_debit - t_credit, 2)

                        ref_debit = IIf(t_debit = 0, "", FormatNumber(t_debit, 2))
                        ref_credit = IIf(t_credit = 0, "", FormatNumber(t_credit, 2))
                        ref_balance_f = FormatNumber(ref_balance, 2)
                        line = line_no.ToString.PadLeft(2, " ") & " " & t_doc_date.PadLeft(9, " ") & " " & t_doc_num.PadLeft(10, " ") & " " & ref_debit.PadLeft(10, " ") & " " & ref_credit.PadLeft(10, " ") & " " & ref_balance_f.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & teller.PadLeft(3, " ")

                        ' Printing starts at the row whose idtrandet column matches the passed
                        ' detail id.
                        If idtrandet = .Rows(RowCtr)("idtrandet") Then
                            firstrow = True
                        End If
                        If firstrow Then

                            'center fold
                            If Not center_fold_done Then
                                If line_no > page_1_line Then
                                    For c = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim myRow As DataRow
                                            myRow = .NewRow
                                            myRow("line_number") = " "
                                            .Rows.Add(myRow)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim myRow As DataRow
                                myRow = .NewRow
                                myRow("line_number") = line_no.ToString
                                myRow("doc_date") = t_doc_date
                                myRow("doc_num") = t_doc_num
                                myRow("debit") = ref_debit
                                myRow("credit") = ref_credit
                                myRow("balance") = ref_balance_f
                                myRow("check_in") = check_in
                                myRow("teller") = teller
                                .Rows.Add(myRow)
                            End With
                            line_no = line_no + 1
                        End If


                    Next
                End If
            End With

        Catch ex As Exception
            ' Errors are only reported; rows already added stay in the table.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
