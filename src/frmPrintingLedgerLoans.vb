' Builds a printable loan ledger page in a ReportViewer from the rows of a DataGridView handed in
' by the caller. The caller sets the grid, the starting passbook line, the transaction id to start
' from and the history flag through the write-only properties, then a refresh button drives
' everything. RefreshReport loads the layout values from GetPrintingParameters, empties the
' PassbookLoans table and fills it with one of the processing methods. Those methods write blank
' padding rows, a one-time centre-fold gap and then one row per transaction, keeping a running
' balance. The filled table is bound to the report file together with two font parameters. A
' second button instead prints only a column header after a chosen number of blank lines.
Imports System.Data
Imports System.Math
Public Class frmPrintingLedgerLoans
    ''' <summary>
    ''' When True, RefreshReport fills the table with ProcessData_history, which reads the grid's
    ''' history column names, instead of ProcessData2.
    ''' </summary>
    Dim loan_history As Boolean
    ''' <summary>
    ''' Source grid for the ledger rows; all processing except the header-only print reads its cells
    ''' by column name, so the grid must carry the columns named in the method it is used with.
    ''' </summary>
    Dim dgvTrandet As DataGridView
    Dim idtran As String
    Dim client_code As String
    Dim account_name As String
    Dim idaccount_register As String
    ''' <summary>
    ''' Passbook line number of the first transaction printed; it sets both the count of blank rows
    ''' written above it and the starting value of the printed line counter.
    ''' </summary>
    Dim line_number As String
    ''' <summary>
    ''' Compared with each grid row's id; printing starts at the first row whose id matches and
    ''' continues for every row after it, while earlier rows only feed the running balance.
    ''' </summary>
    Dim idtrandet As String
    ''' <summary>
    ''' This and the next three fields are overwritten from printing_para on every refresh, so
    ''' values set through their properties do not reach the layout.
    ''' </summary>
    Dim page_1_line As String
    Dim page_2_line As String
    ''' <summary>
    ''' Number of blank rows inserted once, at the point where printing moves past the last line of
    ''' page 1, to step over the passbook fold.
    ''' </summary>
    Dim center_fold As String
    Dim starting_line As String
    Dim printing_font_size As String
    Dim printing_font_style As String
    Dim dsLoan As DataSet
    ''' <summary>
    ''' Reset to False at the start of each processing method and set True after the fold rows are
    ''' added, so the gap is inserted at most once per fill.
    ''' </summary>
    Dim center_fold_done As Boolean = True
    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private dsTrandet As New DataSet
    ''' <summary>
    ''' Typed dataset whose first table, also reached by the name PassbookLoans, is the report's
    ''' only data source; the code relies on Tables(0) and Tables("PassbookLoans") being the same
    ''' table.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookLoans
    Dim DocType_ID As String = ""
    Dim doc_date As String = ""
    ''' <summary>
    ''' Layout values for the ledger, reloaded on each refresh; the page line counts, fold size and
    ''' the report's font parameters all come from here.
    ''' </summary>
    Dim printing_para As New PRINTING_PARAMETERS
    Dim myDataSet As New DataSet
    ''' <summary>
    ''' The setters take Object and assign to typed fields, so a value that cannot convert to the
    ''' field's type fails here at run time rather than later.
    ''' </summary>
    Public WriteOnly Property loan_history_pass() As Object
        Set(ByVal value As Object)
            loan_history = value
        End Set
    End Property
    Public WriteOnly Property dgvTrandet_pass() As Object
        Set(ByVal value As Object)
            dgvTrandet = value
        End Set
    End Property
    Public WriteOnly Property idtran_pass() As Object
        Set(ByVal value As Object)
            idtran = value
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


    Public WriteOnly Property idaccount_register_pass() As Object
        Set(ByVal value As Object)
            idaccount_register = value
        End Set
    End Property


    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property


    Public WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            idtrandet = value
        End Set
    End Property


    Public WriteOnly Property page_1_line_pass() As Object
        Set(ByVal value As Object)
            page_1_line = value
        End Set
    End Property


    Public WriteOnly Property page_2_line_pass() As Object
        Set(ByVal value As Object)
            page_2_line = value
        End Set
    End Property


    Public WriteOnly Property center_fold_pass() As Object
        Set(ByVal value As Object)
            center_fold = value
        End Set
    End Property


    Public WriteOnly Property starting_line_pass() As Object
        Set(ByVal value As Object)
            starting_line = value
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


 
    Public WriteOnly Property dsLoan_pass() As Object
        Set(ByVal value As Object)
            dsLoan = value
        End Set
    End Property

   
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the report from scratch: reset the viewer, point it at the report file, reload
    ''' layout values, refill the table, set parameters, bind the data source and render. Any
    ''' exception is reported in a message box and the cursor is restored in the Finally block
    ''' either way.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor repaint before the work starts, since the rest runs on the UI
            ' thread.
            Application.DoEvents()

            With Me.ReportViewer1
                ' Reset drops the previous report definition and parameters so the report can be
                ' loaded again cleanly.
                .Reset()

                With .LocalReport.DataSources
                    .Clear()
                End With

                CType(.LocalReport, Microsoft.Reporting.WinForms.LocalReport).DisplayName = "Passbook Loans"

                ' The report definition is loaded from this fixed path on disk; if the file is
                ' missing the failure surfaces when parameters are set or the report is rendered,
                ' and lands in the Catch.
                .LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingLedgerLoans.rdlc"

                ' Loaded before processing because the processing methods read page_1_line,
                ' page_2_line and center_fold to decide where padding and the fold gap go.
                printing_para = GetPrintingParameters("LOAN LEDGER")
                page_1_line = printing_para.page_1
                page_2_line = printing_para.page_2
                center_fold = printing_para.center_fold
                starting_line = printing_para.starting_line

                ' Empties the output table first so rows from an earlier refresh do not pile up
                ' under the new ones.
                FillData()

                If loan_history Then
                    ProcessData_history()
                Else
                    ProcessData2()
                End If

                ' DISPLAY PARAMETERS
                Dim paramFont_size As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("printing_font_size", printing_para.printing_font_size)
                Dim paramFont_style As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("printing_font_style", printing_para.printing_font)

                ' The LocalReport instance contains a SetParameters method 
                ' for passing parameter values to the report. 
                Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramFont_size})
                ' Parameters are set after ReportPath so the report definition, which declares
                ' printing_font_size and printing_font_style, is already loaded; a name the report
                ' does not declare would throw.
                Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramFont_style})

                .ShowProgress = True
                Dim source As New Microsoft.Reporting.WinForms.ReportDataSource
                ' This name must match the dataset name declared inside the report file, otherwise
                ' the report cannot find its data when it renders.
                source.Name = "dsPassbookLoans_PassbookLoans"
                source.Value = myDataSetProcessed.Tables("PassbookLoans")
                .LocalReport.DataSources.Add(source)

                ' Print layout shows the page as it will come out on paper, so the blank padding
                ' rows and fold gap can be checked before printing.
                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
                Application.DoEvents()
                .RefreshReport()

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as RefreshReport, but the table is filled by ProcessData2_PrintHeader, which
    ''' clears the table itself and writes only spacing rows and a header row, so neither the grid
    ''' nor the history flag is read.
    ''' </summary>
    Private Sub RefreshReport_PrintHeader()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            With Me.ReportViewer1
                .Reset()

                With .LocalReport.DataSources
                    .Clear()
                End With

                CType(.LocalReport, Microsoft.Reporting.WinForms.LocalReport).DisplayName = "Passbook Loans"

                .LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingLedgerLoans.rdlc"

                printing_para = GetPrintingParameters("LOAN LEDGER")
                page_1_line = printing_para.page_1
                page_2_line = printing_para.page_2
                center_fold = printing_para.center_fold
                starting_line = printing_para.starting_line

                ProcessData2_PrintHeader()
                ' DISPLAY PARAMETERS
                Dim paramFont_size As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("printing_font_size", printing_para.printing_font_size)
                Dim paramFont_style As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("printing_font_style", printing_para.printing_font)

                ' The LocalReport instance contains a SetParameters method 
                ' for passing parameter values to the report. 
                Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramFont_size})
                Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {paramFont_style})

                .ShowProgress = True
                Dim source As New Microsoft.Reporting.WinForms.ReportDataSource
                source.Name = "dsPassbookLoans_PassbookLoans"
                source.Value = myDataSetProcessed.Tables("PassbookLoans")
                .LocalReport.DataSources.Add(source)

                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
                Application.DoEvents()
                .RefreshReport()

            End With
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
        ' Prints whatever the viewer last rendered; nothing is rebuilt here, so a refresh must
        ' happen first.
        Me.ReportViewer1.PrintDialog()
    End Sub

    
    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form is activated focus returns to the refresh button, so pressing Enter
        ' there rebuilds the report.
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Despite its name it only empties the output table; the rows are added by the processing
    ''' methods that run after it.
    ''' </summary>
    Private Sub FillData()
        Try
            myDataSetProcessed.Tables("PassbookLoans").Clear()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the output table from the regular loan columns of dgvTrandet. Nothing is added when
    ''' the grid is empty. Otherwise it writes one blank row, then one blank row per passbook line
    ''' above line_number, then transactions from the matching idtrandet onward until the counter
    ''' passes the two-page total.
    ''' </summary>
    Private Sub ProcessData2()
        Try
            Dim balance As Double = 0

            ' The passbook line the first printed transaction lands on. A non-numeric value makes
            ' CInt throw; the message is shown and the table emptied.
            Dim counter As Int32 = CInt(line_number)
            Dim bGo As Boolean
            bGo = False
            ' The fold gap may be written either while padding or while printing transactions,
            ' whichever first passes page 1, so the flag is reset here and shared by both loops.
            center_fold_done = False

            ' Total printable lines across both passbook pages; for example 12 on page 1 and 12 on
            ' page 2 gives 24, and no transaction is printed with a line number above 24.
            Dim page_lines As Int32 = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            Dim doc_date, docTypeNum, doc_type, doc_num, debit, credit, check_in, teller, balancex, interest, running_balance As String
            Dim line_number1 As String
            With dgvTrandet

                Dim drSelectedUnappliedLoan As DataRow

                If .Rows.Count > 0 Then


                    ' Header-only mode writes a single header row with the column captions and
                    ' leaves at once, with no padding and no transactions; it is reached only when
                    ' the grid has at least one row.
                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)

                            line_number1 = "LN"
                            doc_date = "DATE"
                            doc_type = "REF#"
                            debit = "LOAN"
                            credit = "PAYMENT"
                            balancex = "BALANCE"
                            interest = "INTEREST"
                            check_in = "C"
                            teller = "TID"

                            drSelectedUnappliedLoan = .NewRow
                            drSelectedUnappliedLoan("line_number") = line_number1
                            drSelectedUnappliedLoan("doc_date") = doc_date
                            ' The REF# caption goes into the doc_num column, the column that holds
                            ' the reference number on transaction rows.
                            drSelectedUnappliedLoan("doc_num") = doc_type
                            drSelectedUnappliedLoan("debit") = debit
                            drSelectedUnappliedLoan("credit") = credit
                            drSelectedUnappliedLoan("balance") = balancex
                            drSelectedUnappliedLoan("interest") = interest
                            drSelectedUnappliedLoan("check_in") = check_in
                            drSelectedUnappliedLoan("teller") = teller
                            .Rows.Add(drSelectedUnappliedLoan)
                        End With

                        Exit Sub
                    End If

                    'SKIPPING FIRST LINE
                    For i1 As Int32 = 1 To 1
                        ' One blank row always comes first, whatever line_number is.
                        With myDataSetProcessed.Tables(0)
                            drSelectedUnappliedLoan = .NewRow
                            drSelectedUnappliedLoan("line_number") = " "
                            .Rows.Add(drSelectedUnappliedLoan)
                        End With
                    Next i1
                    ' Writes one blank row for each passbook line already used above line_number.
                    ' For example, with line_number 5, page_1_line 3 and center_fold 2, the first
                    ' three rows are plain, at the fourth the two fold rows are added first, so 1
                    ' + 4 + 2 = 7 rows come before the first transaction.
                    If CDbl(line_number) > 1 Then

                        ' CInt(CDbl(...)) also accepts a decimal string, which is rounded rather
                        ' than rejected.
                        For i1 As Int32 = 1 To CInt(CDbl(line_number) - 1)
                            If Not center_fold_done Then
                                If (i1 > CDbl(page_1_line)) Then
                                    For i2 As Int32 = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            drSelectedUnappliedLoan = .NewRow
                                            drSelectedUnappliedLoan("line_number") = " "
                                            .Rows.Add(drSelectedUnappliedLoan)
                                        End With
                                    Next i2
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                drSelectedUnappliedLoan = .NewRow
                                drSelectedUnappliedLoan("doc_date") = " "
                                .Rows.Add(drSelectedUnappliedLoan)
                            End With
                        Next i1
                    End If

                    'SHOW TRANSACTION
                    Dim check_in_debit, check_in_credit As Double
                    ' Walks every grid row in display order; the balance is built from every row
                    ' visited, so rows above the start row still shape the printed running
                    ' balance.
                    For i As Int32 = 0 To .Rows.Count - 1
                        Dim result As String = ""

                        ' Checked before the row is read, so once the line counter goes past the
                        ' last line of page 2 no further rows are printed, even if more match.
                        If counter > page_lines Then
                            Exit For
                        End If

                        ' Format turns a date cell into a two-digit month-day-year string, so 7
                        ' March 2024 prints as 03-07-24.
                        doc_date = Format(.Rows(i).Cells("doc_date").Value, "MM-dd-yy")
                        docTypeNum = .Rows(i).Cells("doc_type_loan").Value
                        doc_num = Trim(.Rows(i).Cells("doc_num_loan").Value)

                        ' A DBNull debit or credit cell makes Math.Round throw; the Catch then
                        ' empties the table, so the report shows no rows at all.
                        check_in_debit = Math.Round(.Rows(i).Cells("debit_loan").Value, 2)
                        check_in_credit = Math.Round(.Rows(i).Cells("credit_loan").Value, 2)
                        check_in = ""
                        ' Every printed row gets the same teller value, gsUserInitial, rather than
                        ' a value taken from the grid row.
                        teller = gsUserInitial
                        balancex = ""
                        doc_type = ""
                        running_balance = ""
                        interest = FormatNumber(Math.Round(.Rows(i).Cells("interest_loan").Value, 2), 2, TriState.True, TriState.True, TriState.UseDefault)

                        line_number1 = ""
                        ' A DBNull check-in cell leaves the column empty; any other value is
                        ' copied as is.
                        If IsDBNull(.Rows(i).Cells("check_in_loan").Value) Then
                        Else
                            check_in = .Rows(i).Cells("check_in_loan").Value
                        End If

                        ' Each row moves the balance by debit minus credit, rounded to cents. For
                        ' example, a 1,000.00 loan then a 250.00 payment gives 1,000.00 and then
                        ' 750.00.
                        balance = balance + Math.Round(check_in_debit - check_in_credit, 2)
                        'FORMAT

                        balancex = IIf(check_in_debit = 0, "", FormatNumber(check_in_debit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        ' balancex ends up holding the formatted debit and doc_type the formatted
                        ' credit, and a zero amount prints as an empty cell; these two variables
                        ' feed the debit and credit columns below.
                        doc_type = IIf(check_in_credit = 0, "", FormatNumber(check_in_credit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        ' With parentheses turned on for negatives, a balance that falls below
                        ' zero, such as after overpaying by 50, prints as (50.00).
                        running_balance = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                        ' Fixed-width text of the row, padded column by column to widths 2, 9, 10,
                        ' 10, 10, 11, 2 and 3 with single spaces between; the report itself is
                        ' filled from the DataRow columns below.
                        result = CInt(counter).ToString.PadLeft(2, CChar(" ")) & " " & _
                        doc_date.PadLeft(9, CChar(" ")) & " " & _
                       doc_num.PadLeft(10, CChar(" ")) & " " & _
                        balancex.PadLeft(10, CChar(" ")) & " " & _
                        doc_type.PadLeft(10, CChar(" ")) & " " & _
                        running_balance.PadLeft(11, CChar(" ")) & " " & _
                        check_in.PadLeft(2, CChar(" ")) & " " & _
                        teller.PadLeft(3, CChar(" "))

                        ' The string id is compared with the cell value; the first match switches
                        ' printing on and it stays on for every later row.
                        If idtrandet = .Rows(i).Cells("idtrandet_loan").Value Then
                            bGo = True
                        End If

                        If bGo Then

                            If Not center_fold_done Then
                                If (counter > CDbl(page_1_line)) Then
                                    For i2 As Int32 = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            drSelectedUnappliedLoan = .NewRow
                                            drSelectedUnappliedLoan("line_number") = " "
                                            .Rows.Add(drSelectedUnappliedLoan)
                                        End With
                                    Next i2
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                drSelectedUnappliedLoan = .NewRow
                                ' Each printed row carries its passbook line number; it advances
                                ' only for printed rows, so rows before the match do not use up
                                ' lines.
                                drSelectedUnappliedLoan("line_number") = counter.ToString
                                drSelectedUnappliedLoan("doc_date") = doc_date
                                drSelectedUnappliedLoan("doc_num") = doc_num
                                drSelectedUnappliedLoan("debit") = balancex
                                'FORMAT

                                drSelectedUnappliedLoan("credit") = doc_type
                                drSelectedUnappliedLoan("balance") = running_balance
                                drSelectedUnappliedLoan("interest") = interest
                                drSelectedUnappliedLoan("check_in") = check_in
                                drSelectedUnappliedLoan("teller") = teller
                                .Rows.Add(drSelectedUnappliedLoan)
                            End With
                            counter = counter + 1
                        End If


                    Next
                End If
            End With
        Catch ex As Exception
            ' On any failure the partly filled table is emptied, so the report shows nothing
            ' rather than a half-built page.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookLoans").Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the number of blank rows typed in TextBoxHeaderSpace, then one header row of
    ''' captions, into the output table. It clears the table itself because
    ''' RefreshReport_PrintHeader does not call FillData.
    ''' </summary>
    Private Sub ProcessData2_PrintHeader()
        Try
            Dim balance As Double = 0

            Dim counter As Int32 = CInt(line_number)
            Dim bGo As Boolean
            bGo = False
            center_fold_done = False

            Dim page_lines As Int32 = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            Dim doc_date, docTypeNum, doc_type, doc_num, debit, credit, check_in, teller, balancex, interest As String
            Dim line_number1 As String

            Dim drSelectedUnappliedLoan As DataRow

            myDataSetProcessed.Tables("PassbookLoans").Clear()

            'SKIPPING FIRST LINE
            For i1 As Int32 = 1 To CInt(TextBoxHeaderSpace.Text)
                With myDataSetProcessed.Tables(0)
                    drSelectedUnappliedLoan = .NewRow
                    drSelectedUnappliedLoan("line_number") = " "
                    .Rows.Add(drSelectedUnappliedLoan)
                End With
            Next i1
            'PRINTHEADER
            With myDataSetProcessed.Tables(0)

                ' Same captions and column mapping as the header-only row in ProcessData2, so both
                ' print paths give the same header line.
                line_number1 = "LN"
                doc_date = "DATE"
                doc_type = "REF#"
                debit = "LOAN"
                credit = "PAYMENT"
                balancex = "BALANCE"
                interest = "INTEREST"
                check_in = "C"
                teller = "TID"

                drSelectedUnappliedLoan = .NewRow
                drSelectedUnappliedLoan("line_number") = line_number1
                drSelectedUnappliedLoan("doc_date") = doc_date
                drSelectedUnappliedLoan("doc_num") = doc_type
                drSelectedUnappliedLoan("debit") = debit
                drSelectedUnappliedLoan("credit") = credit
                drSelectedUnappliedLoan("balance") = balancex
                drSelectedUnappliedLoan("interest") = interest
                drSelectedUnappliedLoan("check_in") = check_in
                drSelectedUnappliedLoan("teller") = teller
                .Rows.Add(drSelectedUnappliedLoan)
            End With
        Catch ex As Exception
            ' Rows written before the failure stay in the table and are shown.
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Works the same way as ProcessData2, with the same padding, fold, start-row and page-limit
    ''' rules, but reads the grid's history columns (the _h and _hd names) and is used when
    ''' loan_history is True.
    ''' </summary>
    Private Sub ProcessData_history()
        Try
            Dim balance As Double = 0

            Dim counter As Int32 = CInt(line_number)
            Dim bGo As Boolean
            bGo = False
            center_fold_done = False

            Dim page_lines As Int32 = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            Dim doc_date, docTypeNum, doc_type, doc_num, debit, credit, check_in, teller, balancex, interest, running_balance As String
            Dim line_number1 As String
            With dgvTrandet

                Dim drSelectedUnappliedLoan As DataRow

                If .Rows.Count > 0 Then


                    ' Header-only mode behaves exactly as in ProcessData2: a single caption row,
                    ' only when the grid has rows.
                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)

                            line_number1 = "LN"
                            doc_date = "DATE"
                            doc_type = "REF#"
                            debit = "LOAN"
                            credit = "PAYMENT"
                            balancex = "BALANCE"
                            interest = "INTEREST"
                            check_in = "C"
                            teller = "TID"

                            drSelectedUnappliedLoan = .NewRow
                            drSelectedUnappliedLoan("line_number") = line_number1
                            drSelectedUnappliedLoan("doc_date") = doc_date
                            drSelectedUnappliedLoan("doc_num") = doc_type
                            drSelectedUnappliedLoan("debit") = debit
                            drSelectedUnappliedLoan("credit") = credit
                            drSelectedUnappliedLoan("balance") = balancex
                            drSelectedUnappliedLoan("interest") = interest
                            drSelectedUnappliedLoan("check_in") = check_in
                            drSelectedUnappliedLoan("teller") = teller
                            .Rows.Add(drSelectedUnappliedLoan)
                        End With

                        Exit Sub
                    End If

                    'SKIPPING FIRST LINE
                    For i1 As Int32 = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            drSelectedUnappliedLoan = .NewRow
                            drSelectedUnappliedLoan("line_number") = " "
                            .Rows.Add(drSelectedUnappliedLoan)
                        End With
                    Next i1
                    ' Padding above the starting line and the one-time fold gap follow the same
                    ' arithmetic as ProcessData2.
                    If CDbl(line_number) > 1 Then

                        For i1 As Int32 = 1 To CInt(CDbl(line_number) - 1)
                            If Not center_fold_done Then
                                If (i1 > CDbl(page_1_line)) Then
                                    For i2 As Int32 = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            drSelectedUnappliedLoan = .NewRow
                                            drSelectedUnappliedLoan("line_number") = " "
                                            .Rows.Add(drSelectedUnappliedLoan)
                                        End With
                                    Next i2
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                drSelectedUnappliedLoan = .NewRow
                                drSelectedUnappliedLoan("doc_date") = " "
                                .Rows.Add(drSelectedUnappliedLoan)
                            End With
                        Next i1
                    End If

                    'SHOW TRANSACTION
                    Dim check_in_debit, check_in_credit As Double
                    For i As Int32 = 0 To .Rows.Count - 1
                        Dim result As String = ""

                        If counter > page_lines Then
                            Exit For
                        End If

                        ' The history date, reference, debit, credit and interest come from
                        ' differently named columns, so a grid lacking any of them fails here and
                        ' the Catch empties the table.
                        doc_date = Format(.Rows(i).Cells("doc_date_h").Value, "MM-dd-yy")
                        docTypeNum = .Rows(i).Cells("doc_type_h").Value
                        doc_num = Trim(.Rows(i).Cells("doc_num_hd").Value)

                        check_in_debit = Math.Round(.Rows(i).Cells("debit_h").Value, 2)
                        check_in_credit = Math.Round(.Rows(i).Cells("credit_h").Value, 2)
                        check_in = ""
                        teller = gsUserInitial
                        balancex = ""
                        doc_type = ""
                        running_balance = ""
                        interest = FormatNumber(Math.Round(.Rows(i).Cells("interest_hd").Value, 2), 2, TriState.True, TriState.True, TriState.UseDefault)

                        line_number1 = ""
                        If IsDBNull(.Rows(i).Cells("check_in_h").Value) Then
                        Else
                            check_in = .Rows(i).Cells("check_in_h").Value
                        End If

                        balance = balance + Math.Round(check_in_debit - check_in_credit, 2)
                        'FORMAT

                        balancex = IIf(check_in_debit = 0, "", FormatNumber(check_in_debit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        doc_type = IIf(check_in_credit = 0, "", FormatNumber(check_in_credit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        running_balance = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                        result = CInt(counter).ToString.PadLeft(2, CChar(" ")) & " " & _
                        doc_date.PadLeft(9, CChar(" ")) & " " & _
                       doc_num.PadLeft(10, CChar(" ")) & " " & _
                        balancex.PadLeft(10, CChar(" ")) & " " & _
                        doc_type.PadLeft(10, CChar(" ")) & " " & _
                        running_balance.PadLeft(11, CChar(" ")) & " " & _
                        check_in.PadLeft(2, CChar(" ")) & " " & _
                        teller.PadLeft(3, CChar(" "))

                        ' Printing starts at the row whose history id matches idtrandet, and
                        ' earlier rows still count toward the running balance.
                        If idtrandet = .Rows(i).Cells("idtrandet_h").Value Then
                            bGo = True
                        End If

                        If bGo Then

                            If Not center_fold_done Then
                                If (counter > CDbl(page_1_line)) Then
                                    For i2 As Int32 = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            drSelectedUnappliedLoan = .NewRow
                                            drSelectedUnappliedLoan("line_number") = " "
                                            .Rows.Add(drSelectedUnappliedLoan)
                                        End With
                                    Next i2
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                drSelectedUnappliedLoan = .NewRow
                                drSelectedUnappliedLoan("line_number") = counter.ToString
                                drSelectedUnappliedLoan("doc_date") = doc_date
                                drSelectedUnappliedLoan("doc_num") = doc_num
                                drSelectedUnappliedLoan("debit") = balancex
                                'FORMAT

                                drSelectedUnappliedLoan("credit") = doc_type
                                drSelectedUnappliedLoan("balance") = running_balance
                                drSelectedUnappliedLoan("interest") = interest
                                drSelectedUnappliedLoan("check_in") = check_in
                                drSelectedUnappliedLoan("teller") = teller
                                .Rows.Add(drSelectedUnappliedLoan)
                            End With
                            counter = counter + 1
                        End If


                    Next
                End If
            End With
        Catch ex As Exception
            ' As in ProcessData2, a failure leaves the output table empty.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookLoans").Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Same layout rules as ProcessData2, but the rows are read from the first table of dsTrandet
    ''' through DataRow indexers instead of grid cells, and dates are formatted with a three-letter
    ''' month.
    ''' </summary>
    Private Sub ProcessData2_original()
        Try
            Dim balance As Double = 0

            Dim counter As Int32 = CInt(line_number)
            Dim bGo As Boolean
            bGo = False
            center_fold_done = False

            Dim page_lines As Int32 = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            Dim doc_date, docTypeNum, doc_type, doc_num, debit, credit, check_in, teller, balancex, interest, running_balance As String
            Dim line_number1 As String
            ' Every cell read below uses the plain column names debit, credit, interest, check_in
            ' and idtrandet of that table.
            With dsTrandet.Tables(0)

                Dim drSelectedUnappliedLoan As DataRow

                If .Rows.Count > 0 Then


                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)

                            line_number1 = "LN"
                            doc_date = "DATE"
                            doc_type = "REF#"
                            debit = "LOAN"
                            credit = "PAYMENT"
                            balancex = "BALANCE"
                            interest = "INTEREST"
                            check_in = "C"
                            teller = "TID"

                            drSelectedUnappliedLoan = .NewRow
                            drSelectedUnappliedLoan("line_number") = line_number1
                            drSelectedUnappliedLoan("doc_date") = doc_date
                            drSelectedUnappliedLoan("doc_num") = doc_type
                            drSelectedUnappliedLoan("debit") = debit
                            drSelectedUnappliedLoan("credit") = credit
                            drSelectedUnappliedLoan("balance") = balancex
                            drSelectedUnappliedLoan("interest") = interest
                            drSelectedUnappliedLoan("check_in") = check_in
                            drSelectedUnappliedLoan("teller") = teller
                            .Rows.Add(drSelectedUnappliedLoan)
                        End With

                        Exit Sub
                    End If

                    'SKIPPING FIRST LINE
                    For i1 As Int32 = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            drSelectedUnappliedLoan = .NewRow
                            drSelectedUnappliedLoan("line_number") = " "
                            .Rows.Add(drSelectedUnappliedLoan)
                        End With
                    Next i1
                    If CDbl(line_number) > 1 Then

                        For i1 As Int32 = 1 To CInt(CDbl(line_number) - 1)
                            If Not center_fold_done Then
                                If (i1 > CDbl(page_1_line)) Then
                                    For i2 As Int32 = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            drSelectedUnappliedLoan = .NewRow
                                            drSelectedUnappliedLoan("line_number") = " "
                                            .Rows.Add(drSelectedUnappliedLoan)
                                        End With
                                    Next i2
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                drSelectedUnappliedLoan = .NewRow
                                drSelectedUnappliedLoan("doc_date") = " "
                                .Rows.Add(drSelectedUnappliedLoan)
                            End With
                        Next i1
                    End If

                    'SHOW TRANSACTION
                    Dim check_in_debit, check_in_credit As Double
                    For i As Int32 = 0 To .Rows.Count - 1
                        Dim result As String = ""

                        If counter > page_lines Then
                            Exit For
                        End If

                        ' The MMM pattern gives an abbreviated month name, so a date prints as
                        ' Mar-07-24 rather than 03-07-24.
                        doc_date = Format(.Rows(i)("doc_date"), "MMM-dd-yy")
                        docTypeNum = .Rows(i)("doc_type")
                        doc_num = Trim(.Rows(i)("doc_num"))

                        check_in_debit = Math.Round(.Rows(i)("debit"), 2)
                        check_in_credit = Math.Round(.Rows(i)("credit"), 2)
                        check_in = ""
                        teller = gsUserInitial
                        balancex = ""
                        doc_type = ""
                        running_balance = ""
                        interest = FormatNumber(Math.Round(.Rows(i)("interest"), 2), 2, TriState.True, TriState.True, TriState.UseDefault)

                        line_number1 = ""
                        If IsDBNull(.Rows(i)("check_in")) Then
                        Else
                            check_in = .Rows(i)("check_in")
                        End If

                        balance = balance + Math.Round(check_in_debit - check_in_credit, 2)
                        'FORMAT

                        balancex = IIf(check_in_debit = 0, "", FormatNumber(check_in_debit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        doc_type = IIf(check_in_credit = 0, "", FormatNumber(check_in_credit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        running_balance = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                        result = CInt(counter).ToString.PadLeft(2, CChar(" ")) & " " & _
                        doc_date.PadLeft(9, CChar(" ")) & " " & _
                       doc_num.PadLeft(10, CChar(" ")) & " " & _
                        balancex.PadLeft(10, CChar(" ")) & " " & _
                        doc_type.PadLeft(10, CChar(" ")) & " " & _
                        running_balance.PadLeft(11, CChar(" ")) & " " & _
                        check_in.PadLeft(2, CChar(" ")) & " " & _
                        teller.PadLeft(3, CChar(" "))

                        ' As in the other methods, printing starts at the first row whose id
                        ' equals idtrandet and continues from there.
                        If idtrandet = .Rows(i)("idtrandet") Then
                            bGo = True
                        End If

                        If bGo Then

                            If Not center_fold_done Then
                                If (counter > CDbl(page_1_line)) Then
                                    For i2 As Int32 = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            drSelectedUnappliedLoan = .NewRow
                                            drSelectedUnappliedLoan("line_number") = " "
                                            .Rows.Add(drSelectedUnappliedLoan)
                                        End With
                                    Next i2
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                drSelectedUnappliedLoan = .NewRow
                                drSelectedUnappliedLoan("line_number") = counter.ToString
                                drSelectedUnappliedLoan("doc_date") = doc_date
                                drSelectedUnappliedLoan("doc_num") = doc_num
                                drSelectedUnappliedLoan("debit") = balancex
                                'FORMAT

                                drSelectedUnappliedLoan("credit") = doc_type
                                drSelectedUnappliedLoan("balance") = running_balance
                                drSelectedUnappliedLoan("interest") = running_balance
                                drSelectedUnappliedLoan("check_in") = check_in
                                drSelectedUnappliedLoan("teller") = teller
                                .Rows.Add(drSelectedUnappliedLoan)
                            End With
                            counter = counter + 1
                        End If


                    Next
                End If
            End With
        Catch ex As Exception
            ' Only a message is shown here; rows already added stay in the output table.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the header-only print: blank spacing rows followed by the caption row, with no
    ''' transaction data.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport_PrintHeader()
    End Sub
End Class
