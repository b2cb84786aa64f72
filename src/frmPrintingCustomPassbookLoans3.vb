''' <summary>
''' Builds a printable loan passbook page. The caller fills the write-only properties with the
''' transaction grid, the loan grid and row, the transaction id to start from and the next free
''' passbook line, and then the Refresh button runs RefreshReport. RefreshReport loads the loan
''' passbook printing parameters, which replace the page and fold values the caller set. It then
''' calls ProcessData2 to fill the PassbookLoans table with a leading blank row, padding rows, an
''' optional center-fold gap and one row per transaction from the chosen one onward. That table,
''' with font and loan-detail parameters, feeds a local RDLC report that the Print button sends to a
''' printer; with the header-only box checked, the output is a single column-title row plus a loan
''' summary instead of transactions.
''' </summary>
Public Class frmPrintingCustomPassbookLoans3
    Dim dgvTrandet As DataGridView
    Public WriteOnly Property dgvTrandet_pass
        Set(value)
            dgvTrandet = value
        End Set
    End Property

    ''' <summary>
    ''' Loan grid and row index, read by RefreshReport only when header-only is checked, to build
    ''' the loan summary text; the row index must be valid for this grid at that moment or the cell
    ''' lookups throw.
    ''' </summary>
    Dim dgvLoan As DataGridView
    Public WriteOnly Property dgvLoan_pass
        Set(value)
            dgvLoan = value
        End Set
    End Property

    Dim dgvLoan_row As Integer
    Public WriteOnly Property dgvLoan_row_pass
        Set(value)
            dgvLoan_row = value
        End Set
    End Property

    Dim idtran As String
    Public WriteOnly Property idtran_pass
        Set(value)
            idtran = value
        End Set
    End Property

    Dim client_code As String
    Public WriteOnly Property client_code_pass
        Set(value)
            client_code = value
        End Set
    End Property

    Dim account_name As String
    Public WriteOnly Property account_name_pass
        Set(value)
            account_name = value
        End Set
    End Property

    Dim idaccount_register As String
    Public WriteOnly Property idaccount_register_pass
        Set(value)
            idaccount_register = value
        End Set
    End Property

    Dim line_number As String
    Public WriteOnly Property line_number_pass
        Set(value)
            line_number = value
        End Set
    End Property

    ''' <summary>
    ''' Marks where printing starts. ProcessData2 only adds dgvTrandet rows before the one whose
    ''' idtrandet_loan equals this value into the running balance, and prints that row and every
    ''' later one; if no row matches, only blank rows reach the report.
    ''' </summary>
    Dim idtrandet As String
    Public WriteOnly Property idtrandet_pass
        Set(value)
            idtrandet = value
        End Set
    End Property

    ''' <summary>
    ''' RefreshReport overwrites this field and the center_fold and starting_line fields from the
    ''' printing parameters before ProcessData2 reads them, so values passed in through these
    ''' properties never reach the report.
    ''' </summary>
    Dim page_1_line As String
    Public WriteOnly Property page_1_line_pass
        Set(value)
            page_1_line = value
        End Set
    End Property

    Dim page_2_line As String
    Public WriteOnly Property page_2_line_pass
        Set(value)
            page_2_line = value
        End Set
    End Property

    Dim center_fold As String
    Public WriteOnly Property center_fold_pass
        Set(value)
            center_fold = value
        End Set
    End Property

    Dim starting_line As String
    Public WriteOnly Property starting_line_pass
        Set(value)
            starting_line = value
        End Set
    End Property

    ''' <summary>
    ''' The report's font parameters are taken from printing_para inside RefreshReport, not from
    ''' this field or printing_font_style.
    ''' </summary>
    Dim printing_font_size As String
    Public WriteOnly Property printing_font_size_pass
        Set(value)
            printing_font_size = value
        End Set
    End Property

    Dim printing_font_style As String
    Public WriteOnly Property printing_font_style_pass
        Set(value)
            printing_font_style = value
        End Set
    End Property

    Dim dsLoan As DataSet
    Public WriteOnly Property dsLoan_pass
        Set(value)
            dsLoan = value
        End Set
    End Property

    ''' <summary>
    ''' Per-run flag shared by the padding loop and the print loop in ProcessData2, so the
    ''' center-fold gap is inserted at most once per refresh; ProcessData2 sets it to False before
    ''' use.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim dsTrandet As New DataSet

    ''' <summary>
    ''' Typed dataset whose first table, PassbookLoans, ProcessData2 fills and RefreshReport binds
    ''' to the report; it lives as long as the form, so each run must clear it first.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookLoans

    Dim DocType_ID As String = ""
    Dim doc_date As String = ""

    ''' <summary>
    ''' Holds the last loaded loan passbook settings: page sizes, fold gap, starting line and font.
    ''' </summary>
    Dim printing_para As ModuleStructures.PRINTING_PARAMETERS = Nothing


    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub RefreshReport()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Resetting and clearing before each run reloads the report definition and prevents
            ' data sources from piling up when Refresh is pressed repeatedly.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()

            ReportViewer1.LocalReport.DisplayName = "Passbook Loans"
            ' The report file must exist at this fixed path; if loading it fails, the exception
            ' reaches the catch below and is shown in a message box.
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookLoans3.rdlc"

            ' Loaded on every refresh, so changes to the stored settings take effect without
            ' reopening the form.
            printing_para = GetPrintingParameters("LOAN PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            ' Must run after the page and fold fields are set above, because its line arithmetic
            ' reads them.
            ProcessData2()

            Dim parameterV1 As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim parameterV2 As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_style", printing_para.printing_font)

            ' Each name must match a parameter declared in the RDLC file, otherwise SetParameters
            ' throws into the catch below.
            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {parameterV1})
            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {parameterV2})

            ' Stays Nothing unless header-only is checked, so a normal transaction print passes no
            ' loan detail text.
            Dim loan_app_detail As String = Nothing
            If CheckBoxHeaderOnly.Checked Then
                ' Two-line summary of the selected loan: reference, name, dates, terms and
                ' diminishing flag on the first line, and amounts on the second, with two decimals
                ' and negatives shown in parentheses.
                loan_app_detail = "REF: " & dgvLoan.Rows(dgvLoan_row).Cells("doc_num1").Value & "  " _
                                & "LOAN: " & dgvLoan.Rows(dgvLoan_row).Cells("short_name").Value & "  " _
                                & "GRANTED: " & dgvLoan.Rows(dgvLoan_row).Cells("date_granted").Value & "  " _
                                & "MATURITY: " & dgvLoan.Rows(dgvLoan_row).Cells("maturity").Value & "  " _
                                & "TERMS: " & dgvLoan.Rows(dgvLoan_row).Cells("terms").Value & "  " _
                                & "DIM: " & dgvLoan.Rows(dgvLoan_row).Cells("diminishing").Value & vbCrLf _
                                & "LOAN AMOUNT: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("loan_amount").Value, 2, True, True) & "  " _
                                & "AMORTIZATION: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("amortization").Value, 2, True, True) & "  " _
                                & "PRINCIPAL: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("principal").Value, 2, True, True) & "  " _
                                & "INTEREST: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("interest").Value, 2, True, True) & "  " _
                                & "SERVICE FEE: " & FormatNumber(dgvLoan.Rows(dgvLoan_row).Cells("service_fee").Value, 2, True, True)
            End If

            Dim parameterV3 As New Microsoft.Reporting.WinForms.ReportParameter("loan_app_detail", loan_app_detail)

            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {parameterV3})

            ReportViewer1.ShowProgress = True

            Dim dsdisp1 As New Microsoft.Reporting.WinForms.ReportDataSource
            ' Evaluates to "dsPassbookLoans_PassbookLoans", which must equal the dataset name used
            ' inside the RDLC file or the report finds no data.
            dsdisp1.Name = "dsPassbookLoans_" & "PassbookLoans"
            dsdisp1.Value = myDataSetProcessed.Tables("PassbookLoans")
            ReportViewer1.LocalReport.DataSources.Add(dsdisp1)

            ' Print layout shows the page as it will come out on the passbook rather than the
            ' interactive view.
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            Application.DoEvents()

            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Errors from ProcessData2 are rethrown there and shown here; the cursor is restored
            ' in Finally either way.
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' On every activation, focus goes to Refresh so that pressing Enter runs the report at once.
    ''' </summary>
    Private Sub frmPrintingCustomOR_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ButtonRefresh.Focus()
    End Sub


    Private Sub ProcessData2()
        Try
            ' Turns True at the first row whose id matches idtrandet and is never reset, so every
            ' row after the start row is printed too.
            Dim flag As Boolean = False
            ' Accumulates over all grid rows from the first one, including rows before the start
            ' row, so the first printed balance already carries the earlier history.
            Dim balance As Double = 0
            ' line_number is the first free line on the passbook and comes from the caller;
            ' RefreshReport does not overwrite it. A non-numeric value throws here and is shown by
            ' the catch in RefreshReport.
            Dim current_line As Integer = line_number
            center_fold_done = False
            ' Last passbook line that may be printed, for example 20 lines on page one plus 20 on
            ' page two gives 40.
            Dim limit As Integer = CDbl(page_1_line) + CDbl(page_2_line)

            ' Table is reused across refreshes, so old rows would otherwise stay in front of the
            ' new ones.
            myDataSetProcessed.Tables("PassbookLoans").Clear()

            'Trandet
            With dgvTrandet
                ' With an empty grid nothing is added and the report shows an empty page.
                If .Rows.Count > 0 Then

                    ' Header-only mode emits a single row of column titles and returns before any
                    ' padding or transaction rows, so balance and line counting never run.
                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)
                            Dim rowSource = .NewRow
                            rowSource("line_number") = "LN"
                            rowSource("doc_date") = "DATE"
                            rowSource("doc_num") = "REF#"
                            rowSource("debit") = "LOAN"
                            rowSource("credit") = "PRINCIPAL"
                            rowSource("balance") = "BALANCE"
                            rowSource("interest") = "INTEREST"
                            rowSource("check_in") = "C"
                            rowSource("teller") = "TID"
                            rowSource("total_pay") = "TOTAL PAY"
                            rowSource("principal") = "PRINCIPAL"
                            rowSource("service_fee") = "SERVICE"
                            rowSource("fines") = "FINES"
                            .Rows.Add(rowSource)
                        End With
                        Return
                    End If

                    ' One blank row always comes first, ahead of the padding for the lines already
                    ' used on the passbook.
                    For i As Integer = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim rowSource = .NewRow
                            rowSource("line_number") = " "
                            .Rows.Add(rowSource)
                        End With
                    Next

                    'Padding
                    If line_number > 1 Then
                        ' One blank row for each already-used line, with the fold gap inserted
                        ' once when the index passes page one. For example, line_number 23,
                        ' page_1_line 20 and center_fold 3 give three gap rows at index 21 and 22
                        ' padding rows, 25 in all.
                        For index As Integer = 1 To line_number - 1
                            If Not center_fold_done Then
                                If index > page_1_line Then
                                    For j As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim rowSource = .NewRow
                                            rowSource("line_number") = " "
                                            .Rows.Add(rowSource)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            With myDataSetProcessed.Tables(0)
                                Dim rowSource = .NewRow
                                rowSource("doc_date") = " "
                                .Rows.Add(rowSource)
                            End With
                        Next
                    End If

                    Dim line As String
                    For i As Integer = 0 To .Rows.Count - 1
                        If current_line > limit Then
                            Exit For
                        End If
                        ' Dates print as two-digit month, day and year, for example 03-15-24.
                        Dim doc_date As String = Format(.Rows(i).Cells("doc_date").Value, "MM-dd-yy")
                        Dim doc_type As String = .Rows(i).Cells("doc_type_loan").Value
                        Dim doc_num As String = Trim(.Rows(i).Cells("doc_num_loan").Value)
                        Dim debit As Double = Math.Round(.Rows(i).Cells("debit_loan").Value, 2)
                        Dim credit As Double = Math.Round(.Rows(i).Cells("credit_loan").Value, 2)

                        Dim check_in As String = ""

                        ' The teller column shows the initials of the current user, not a value
                        ' stored with the transaction.
                        Dim idteller As String = gsUserInitial
                        Dim f_debit As String = ""
                        Dim f_credit As String = ""
                        Dim f_balance As String = ""
                        Dim f_interest As String = Nothing
                        Dim line_number As String = ""

                        ' FormatNumber with two decimals, a leading zero and parentheses for
                        ' negatives, so -5 prints as (5.00).
                        Dim total_pay As String = FormatNumber(Math.Round(.Rows(i).Cells("payment").Value, 2), 2, True, True)
                        Dim principal As String = FormatNumber(Math.Round(.Rows(i).Cells("principal_loan").Value, 2), 2, True, True)
                        Dim service_fee As String = FormatNumber(Math.Round(.Rows(i).Cells("service").Value, 2), 2, True, True)
                        Dim fines As String = Nothing

                        ' Fines and interest stay Nothing when they round to zero, leaving those
                        ' cells blank; debit and credit use an empty string for the same purpose.
                        If Math.Round(.Rows(i).Cells("fines").Value, 2) <> 0 Then
                            fines = FormatNumber(Math.Round(.Rows(i).Cells("fines").Value, 2), 2, True, True)
                        End If

                        If Math.Round(.Rows(i).Cells("interest_loan").Value, 2) <> 0 Then
                            f_interest = FormatNumber(Math.Round(.Rows(i).Cells("interest_loan").Value, 2), 2, True, True)
                        End If

                        ' A null check-in cell is left as an empty string, because assigning
                        ' DBNull to a String would throw.
                        If Not IsDBNull(.Rows(i).Cells("check_in_loan").Value) Then
                            check_in = .Rows(i).Cells("check_in_loan").Value
                        End If

                        ' Running balance from rounded amounts: a debit of 1000 and then a credit
                        ' of 250 give 1,000.00 and then 750.00, and a negative balance prints in
                        ' parentheses.
                        balance += Math.Round(debit - credit, 2)
                        f_debit = IIf(debit = 0, "", FormatNumber(debit, 2, True, True))
                        f_credit = IIf(credit = 0, "", FormatNumber(credit, 2, True, True))
                        f_balance = FormatNumber(balance, 2, True, True)

                        line = current_line.ToString.PadLeft(2, " ") & " " & _
                                 doc_date.PadLeft(9, " ") & " " & _
                                 doc_num.PadLeft(10, " ") & " " & _
                                 f_debit.PadLeft(10, " ") & " " & _
                                 f_credit.PadLeft(10, " ") & " " & _
                                 f_balance.PadLeft(11, " ") & " " & _
                                 check_in.PadLeft(2, " ") & " " & _
                                 idteller.PadLeft(3, " ")

                        ' Compares the passed id with this row's id cell; the first equal value
                        ' switches printing on.
                        If idtrandet = .Rows(i).Cells("idtrandet_loan").Value Then
                            flag = True
                        End If
                        If flag Then
                            If Not center_fold_done Then
                                If current_line > page_1_line Then
                                    For j As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim rowSource = .NewRow
                                            rowSource("line_number") = " "
                                            .Rows.Add(rowSource)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            With myDataSetProcessed.Tables(0)
                                Dim rowSource = .NewRow
                                ' The passbook line number is printed in its own column so each
                                ' entry lands on the matching preprinted line.
                                rowSource("line_number") = current_line.ToString
                                rowSource("doc_date") = doc_date
                                rowSource("doc_num") = doc_num
                                rowSource("debit") = f_debit
                                rowSource("credit") = f_credit
                                rowSource("balance") = f_balance
                                rowSource("interest") = f_interest
                                rowSource("check_in") = check_in
                                rowSource("teller") = idteller
                                rowSource("total_pay") = total_pay
                                rowSource("principal") = principal
                                rowSource("service_fee") = service_fee
                                rowSource("fines") = fines
                                .Rows.Add(rowSource)
                            End With
                            ' Counts only printed rows, which keeps the fold check and the limit
                            ' check in step with the physical passbook line.
                            current_line += 1
                        End If
                    Next
                End If
            End With

        Catch ex As Exception
            ' Rethrown so that RefreshReport's handler reports the error and restores the cursor.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same passbook layout from the first table of dsTrandet instead of the grid.
    ''' Unlike ProcessData2, it uses month-name dates, a PAYMENT credit title and only the ledger
    ''' columns. It also does not clear myDataSetProcessed first, and it shows errors itself in a
    ''' message box instead of rethrowing them.
    ''' </summary>
    Private Sub ProcessData2_original()
        Try
            Dim flag As Boolean = False
            Dim balance As Double = 0
            Dim current_line As Integer = line_number
            center_fold_done = False
            Dim limit As Integer = CDbl(page_1_line) + CDbl(page_2_line)

            'Trandet
            With dsTrandet.Tables(0)
                If .Rows.Count > 0 Then

                    ' Header-only mode adds just the title row and leaves before any padding or
                    ' transaction rows.
                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)
                            Dim rowSource = .NewRow
                            rowSource("line_number") = "LN"
                            rowSource("doc_date") = "DATE"
                            rowSource("doc_num") = "REF#"
                            rowSource("debit") = "LOAN"
                            rowSource("credit") = "PAYMENT"
                            rowSource("balance") = "BALANCE"
                            rowSource("interest") = "INTEREST"
                            rowSource("check_in") = "C"
                            rowSource("teller") = "TID"
                            .Rows.Add(rowSource)
                        End With
                        Return
                    End If

                    For i As Integer = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim rowSource = .NewRow
                            rowSource("line_number") = " "
                            .Rows.Add(rowSource)
                        End With
                    Next

                    ' Same padding rule as ProcessData2: one blank row per used line, plus the
                    ' fold gap once the index passes page one.
                    If line_number > 1 Then

                        For index As Integer = 1 To line_number - 1
                            If Not center_fold_done Then
                                If index > page_1_line Then
                                    For j As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim rowSource = .NewRow
                                            rowSource("line_number") = " "
                                            .Rows.Add(rowSource)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            With myDataSetProcessed.Tables(0)
                                Dim rowSource = .NewRow
                                rowSource("doc_date") = " "
                                .Rows.Add(rowSource)
                            End With
                        Next
                    End If

                    Dim line As String
                    For i As Integer = 0 To .Rows.Count - 1
                        If current_line > limit Then
                            Exit For
                        End If
                        ' Dates print with a three-letter month, for example Mar-15-24, read by
                        ' column name from the dataset row.
                        Dim doc_date As String = Format(dsTrandet.Tables(0).Rows(i).Item("doc_date"), "MMM-dd-yy")
                        Dim doc_type As String = dsTrandet.Tables(0).Rows(i).Item("doc_type")
                        Dim doc_num As String = Trim(dsTrandet.Tables(0).Rows(i).Item("doc_num"))
                        Dim debit As Double = Math.Round(dsTrandet.Tables(0).Rows(i).Item("debit"), 2)
                        Dim credit As Double = Math.Round(dsTrandet.Tables(0).Rows(i).Item("credit"), 2)

                        Dim check_in As String = ""

                        Dim idteller As String = gsUserInitial
                        Dim f_debit As String = ""
                        Dim f_credit As String = ""
                        Dim f_balance As String = ""
                        Dim line_number As String = ""

                        If Not IsDBNull(dsTrandet.Tables(0).Rows(i).Item("check_in")) Then
                            check_in = dsTrandet.Tables(0).Rows(i).Item("check_in")
                        End If

                        ' Balance runs over every row from the first, so the first printed balance
                        ' includes the rows before the start row.
                        balance += Math.Round(debit - credit, 2)
                        f_debit = IIf(debit = 0, "", FormatNumber(debit, 2, True, True))
                        f_credit = IIf(credit = 0, "", FormatNumber(credit, 2, True, True))
                        f_balance = FormatNumber(balance, 2, True, True)

                        line = current_line.ToString.PadLeft(2, " ") & " " & _
                               doc_date.PadLeft(9, " ") & " " & _
                               doc_num.PadLeft(10, " ") & " " & _
                               f_debit.PadLeft(10, " ") & " " & _
                               f_credit.PadLeft(10, " ") & " " & _
                               f_balance.PadLeft(11, " ") & " " & _
                               check_in.PadLeft(2, " ") & " " & _
                               idteller.PadLeft(3, " ")

                        ' Printing switches on at the row whose id equals idtrandet and stays on
                        ' for every later row.
                        If idtrandet = dsTrandet.Tables(0).Rows(i).Item("idtrandet") Then
                            flag = True
                        End If
                        If flag Then
                            If Not center_fold_done Then
                                If current_line > page_1_line Then
                                    For j As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim rowSource = .NewRow
                                            rowSource("line_number") = " "
                                            .Rows.Add(rowSource)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            With myDataSetProcessed.Tables(0)
                                Dim rowSource = .NewRow
                                rowSource("line_number") = current_line.ToString
                                rowSource("doc_date") = doc_date
                                rowSource("doc_num") = doc_num
                                rowSource("debit") = f_debit
                                rowSource("credit") = f_credit
                                rowSource("balance") = f_balance
                                rowSource("check_in") = check_in
                                rowSource("teller") = idteller
                                .Rows.Add(rowSource)
                            End With
                            current_line += 1
                        End If
                    Next
                End If
            End With

        Catch ex As Exception
            ' Errors are shown here and swallowed, so a caller would carry on with whatever rows
            ' were already added.
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim myDataSet As DataSet = New DataSet

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
