' Lays out a loan passbook printout by turning loan transaction rows from a caller-supplied grid
' into a report table that lines up with the physical passbook lines. The caller fills the form's
' fields through the write-only properties. RefreshReport then loads the "LOAN PASSBOOK" layout
' settings, calls ProcessData2 to rebuild the PassbookLoans table of myDataSetProcessed, and binds
' that table to the local report in ReportViewer1. ProcessData2 pads the table with blank rows
' down to the next free passbook line and inserts one block of blank rows at the center fold
' between page 1 and page 2. It then adds one row per transaction, from the selected detail
' onward, with a running balance. ButtonPrint hands whatever the viewer last rendered to its print
' dialog.
Imports MySql.Data.MySqlClient

Public Class frmPrintingCustomPassbookLoans

    ''' <summary>
    ''' Source of the transaction rows that ProcessData2 reads by cell name, such as doc_date,
    ''' debit_loan, credit_loan and idtrandet_loan, so the grid passed in must have columns with
    ''' those names.
    ''' </summary>
    Dim dgvTrandet As DataGridView
    Dim idtran, client_code, account_name, idaccount_register As String
    Dim line_number As String
    Dim idtrandet As String
    Dim page_1_line As String
    Dim page_2_line As String
    Dim center_fold As String
    Dim starting_line As String
    Dim printing_font_size As String
    Dim printing_font_style As String
    Dim dsLoan As DataSet
    ''' <summary>
    ''' ProcessData2 sets this to False at the start of each run, so the fold block is inserted at
    ''' most once per refresh, whether the padding loop or the transaction loop crosses page 1
    ''' first.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    Dim myAdapter As New MySqlDataAdapter
    Dim dsTrandet As New DataSet
    ''' <summary>
    ''' Typed dataset whose PassbookLoans table is bound to the report; the code reaches it both as
    ''' Tables("PassbookLoans") and as Tables(0), so PassbookLoans must stay the first table in the
    ''' dataset.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookLoans
    Dim DocType_ID As String = ""
    Dim doc_date As String = ""
    ''' <summary>
    ''' Filled by GetPrintingParameters in RefreshReport; its page, fold, starting-line and font
    ''' values are the ones the report actually uses.
    ''' </summary>
    Dim printing_para As PRINTING_PARAMETERS = New PRINTING_PARAMETERS
    Dim myDataSet As System.Data.DataSet = New DataSet


    ''' <summary>
    ''' CType throws an InvalidCastException if the value is not a DataGridView, so the caller must
    ''' pass the grid itself.
    ''' </summary>
    Public WriteOnly Property dgvTrandet_pass() As Object
        Set(ByVal value As Object)
            Me.dgvTrandet = CType(value, DataGridView)
        End Set
    End Property
    Public WriteOnly Property idtran_pass() As Object
        Set(ByVal value As Object)
            Me.idtran = value
        End Set
    End Property
    Public WriteOnly Property client_code_pass() As Object
        Set(ByVal value As Object)
            Me.client_code = value
        End Set
    End Property
    Public WriteOnly Property account_name_pass() As Object
        Set(ByVal value As Object)
            Me.account_name = value
        End Set
    End Property
    Public WriteOnly Property idaccount_register_pass() As Object
        Set(ByVal value As Object)
            Me.idaccount_register = value
        End Set
    End Property
    ''' <summary>
    ''' The passbook line where printing starts; ProcessData2 converts it with CInt and compares it
    ''' as a number, so it must hold digits.
    ''' </summary>
    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            Me.line_number = value
        End Set
    End Property
    Public WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            Me.idtrandet = value
        End Set
    End Property
    ''' <summary>
    ''' RefreshReport overwrites this field, together with page_2_line, center_fold and
    ''' starting_line, from printing_para before ProcessData2 reads it, so a value set here does not
    ''' reach the layout on refresh.
    ''' </summary>
    Public WriteOnly Property page_1_line_pass() As Object
        Set(ByVal value As Object)
            Me.page_1_line = value
        End Set
    End Property
    Public WriteOnly Property page_2_line_pass() As Object
        Set(ByVal value As Object)
            Me.page_2_line = value
        End Set
    End Property
    Public WriteOnly Property center_fold_pass() As Object
        Set(ByVal value As Object)
            Me.center_fold = value
        End Set
    End Property
    Public WriteOnly Property starting_line_pass() As Object
        Set(ByVal value As Object)
            Me.starting_line = value
        End Set
    End Property
    ''' <summary>
    ''' RefreshReport takes the font size and style it sends to the report from printing_para, not
    ''' from the fields set by this property and the next one.
    ''' </summary>
    Public WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            Me.printing_font_size = value
        End Set
    End Property
    Public WriteOnly Property printing_font_style_pass() As Object
        Set(ByVal value As Object)
            Me.printing_font_style = value
        End Set
    End Property
    Public WriteOnly Property dsLoan_pass() As Object
        Set(ByVal value As Object)
            Me.dsLoan = CType(value, DataSet)
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the report from scratch on every call, and any exception is reported in a message
    ''' box instead of being thrown. The cursor goes back to normal in Finally even when an error
    ''' occurs.
    ''' </summary>
    Private Sub RefreshReport()

        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Reset drops the previously loaded report definition and data, so a second refresh
            ' does not stack data sources or keep stale parameters.
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.DataSources.Clear()

            Me.ReportViewer1.LocalReport.DisplayName = "Passbook Loans"

            ' The layout is read from this fixed path on the local disk at render time, so every
            ' workstation that prints needs the rdlc file in that folder.
            Me.ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookLoans.rdlc"

            ' These four settings must be loaded before ProcessData2 runs, because its padding,
            ' fold and stopping rules all read them.
            printing_para = GetPrintingParameters("LOAN PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            ProcessData2()

            Dim printing_font_size_para As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim printing_font_style_para As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_style", printing_para.printing_font)
            ' SetParameters is called after ReportPath is set because parameter names are checked
            ' against the loaded report definition; both names must exist in the rdlc.
            Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {printing_font_size_para})
            Me.ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {printing_font_style_para})

            ReportViewer1.ShowProgress = True

            Dim reportdatasource As New Microsoft.Reporting.WinForms.ReportDataSource
            ' The name must match the dataset name declared inside the rdlc, or the report cannot
            ' find its rows.
            reportdatasource.Name = "dsPassbookLoans_PassbookLoans"
            reportdatasource.Value = myDataSetProcessed.Tables("PassbookLoans")
            Me.ReportViewer1.LocalReport.DataSources.Add(reportdatasource)
            ' Print layout with page-width zoom shows the page as it will land on the passbook,
            ' including the blank padding rows.
            Me.ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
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

    ''' <summary>
    ''' Prints what the viewer currently holds, so the report must have been refreshed first for the
    ''' printout to reflect the current grid.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Moving focus to the refresh button lets the user press Enter to build the report as soon as
    ''' the form becomes active.
    ''' </summary>
    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ButtonRefresh.Focus()
    End Sub

    Private Sub ProcessData2()
        Try
            Dim bolIDTranDetStartPrinting As Boolean = False
            Dim total_balance As Double = 0
            ' A non-numeric line_number throws here, and the catch below shows the message and
            ' empties the table.
            Dim i_line_number As Integer = CInt(line_number)
            Dim i As Integer
            ' Reset here rather than trusting the field's initial True, so each refresh gets its
            ' own fold insertion.
            center_fold_done = False

            ' Last passbook line that can be printed; with 10 lines on each page this is 20, and
            ' the transaction loop stops once the next line would be 21.
            Dim total_page_1_2 As Integer = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            ' Clearing first means a repeated refresh replaces the rows instead of appending to
            ' the previous run.
            myDataSetProcessed.Tables("PassbookLoans").Clear()
            With dgvTrandet
                If .Rows.Count > 0 Then
                    ' Header-only mode emits a single row of column captions and skips all padding
                    ' and data, for printing titles on a passbook page.
                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)
                            Dim r As DataRow : r = .NewRow
                            r("line_number") = "LN"
                            r("doc_date") = "DATE"
                            r("doc_num") = "REF#"
                            r("debit") = "LOAN"
                            r("credit") = "PAYMENT"
                            r("balance") = "BALANCE"
                            r("interest") = "INTEREST"
                            r("check_in") = "C"
                            r("teller") = "TID"
                            r("total_pay") = "TOTAL PAY"
                            r("principal") = "PRINCIPAL"
                            r("service_fee") = "SERVICE"
                            .Rows.Add(r)
                        End With
                        Exit Sub
                    End If
                    Dim z As Integer
                    ' One unconditional blank row always precedes the spacer rows, so the first
                    ' data row follows it plus line_number - 1 spacers.
                    For z = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim r As DataRow : r = .NewRow
                            r("line_number") = " " 'Even before processing the actual data, insert a line first.
                            .Rows.Add(r)
                        End With
                    Next

                    ' line_number is a string here, so this comparison and the loop bound rely on
                    ' VB converting it to a number at run time.
                    If line_number > 1 Then
                        For i = 1 To line_number - 1
                            'Fix the center fold here.
                            If Not center_fold_done Then
                                ' The fold is inserted before the first spacer that belongs to
                                ' page 2. With page_1_line 10 and line_number 14, spacers 1 to 10
                                ' are added, then the fold rows, then spacers 11 to 13.
                                If i > page_1_line Then
                                    For z = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim r As DataRow : r = .NewRow
                                            r("line_number") = " "
                                            .Rows.Add(r)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            'Make sure that it will still loop here. IF a PAGE gets to many printing ITEMS then it wont print sometimes.. its buggy.
                            With myDataSetProcessed.Tables(0)
                                ' Spacer rows fill doc_date with a blank instead of line_number;
                                ' either way the row prints as an empty passbook line.
                                Dim r As DataRow : r = .NewRow
                                r("doc_date") = " " 'Even before processing the actual data, insert a line first.
                                .Rows.Add(r)
                            End With
                        Next

                    End If

                    ' Grid rows are read in display order, so the running balance depends on the
                    ' grid being sorted chronologically.
                    For i = 0 To .Rows.Count - 1
                        ' Checked before the row is read, so once the passbook is full the
                        ' remaining rows are neither printed nor added to the balance.
                        If i_line_number > total_page_1_2 Then Exit For

                        Dim doc_date As String = Format(.Rows(i).Cells("doc_date").Value, "MM-dd-yy")
                        Dim doc_type As String = .Rows(i).Cells("doc_type_loan").Value
                        Dim doc_num As String = Trim(.Rows(i).Cells("doc_num_loan").Value)
                        ' These cells must hold numbers. An empty cell throws, and the rows added
                        ' so far are removed from the table.
                        Dim debit_loan As Double = Math.Round(.Rows(i).Cells("debit_loan").Value, 2)
                        Dim credit_loan As Double = Math.Round(.Rows(i).Cells("credit_loan").Value, 2)
                        Dim check_in As String = "" 'initialize ... this is not transfered at the datasource; appended here.
                        ' The teller column shows gsUserInitial on every row, whoever posted the
                        ' transaction.
                        Dim tid As String = gsUserInitial

                        Dim debit As String = ""
                        Dim credit As String = ""
                        Dim balance As String = ""

                        ' Interest, payment, principal and service are formatted with two decimals
                        ' and digit grouping, so 1234.5 becomes "1,234.50"; unlike debit and
                        ' credit, a zero still prints as "0.00".
                        Dim my_interest As String = FormatNumber(Math.Round(.Rows(i).Cells("interest_loan").Value, 2), 2, TriState.True, TriState.True, TriState.UseDefault)

                        Dim total_pay As String = ""
                        total_pay = FormatNumber(Math.Round(.Rows(i).Cells("payment").Value, 2), 2, TriState.True, TriState.True, TriState.UseDefault)
                        Dim principal As String = FormatNumber(Math.Round(.Rows(i).Cells("principal_loan").Value, 2), 2, TriState.True, TriState.True, TriState.UseDefault)
                        Dim service_fee As String = FormatNumber(Math.Round(.Rows(i).Cells("service").Value, 2), 2, TriState.True, TriState.True, TriState.UseDefault)

                        ' A null check-in mark leaves check_in as the empty string it was given
                        ' above.
                        If Not IsDBNull(.Rows(i).Cells("check_in_loan").Value) Then
                            check_in = .Rows(i).Cells("check_in_loan").Value
                        End If

                        ' Each row's net movement is rounded before being added. Rows of debit
                        ' 1000 and then credit 250.50 give balances of 1,000.00 and then 749.50.
                        total_balance = total_balance + Math.Round(debit_loan - credit_loan, 2)

                        ' A zero amount prints as a blank cell, so a payment row shows only the
                        ' credit column and a loan row only the debit column.
                        debit = IIf(debit_loan = 0, "", FormatNumber(debit_loan, 2, TriState.True, TriState.True, TriState.UseDefault))
                        credit = IIf(credit_loan = 0, "", FormatNumber(credit_loan, 2, TriState.True, TriState.True, TriState.UseDefault))
                        balance = FormatNumber(total_balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                        Dim final_string As String
                        final_string = i_line_number.ToString.PadLeft(2, " ") & " " & doc_date.PadLeft(9, " ") & " " & doc_num.PadLeft(10, " ") & " " & debit.PadLeft(10, " ") & " " & credit.PadLeft(10, " ") & " " & balance.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & tid.PadLeft(3, " ")
                        ' Printing starts at the grid row whose detail id equals idtrandet and the
                        ' flag is never cleared, so every later row prints too. If no row matches,
                        ' the table holds only the blank and spacer rows.
                        If idtrandet = .Rows(i).Cells("idtrandet_loan").Value Then
                            bolIDTranDetStartPrinting = True
                        End If
                        If bolIDTranDetStartPrinting = True Then
                            ' Covers the case where the padding loop ended on page 1 but the
                            ' transactions run onto page 2: the fold rows go in just before the
                            ' first line past page_1_line.
                            If Not center_fold_done Then
                                If i_line_number > page_1_line Then
                                    For z = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim r As DataRow : r = .NewRow
                                            r("line_number") = " "
                                            .Rows.Add(r)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            With myDataSetProcessed.Tables(0)
                                Dim r As DataRow : r = .NewRow
                                ' The passbook line number printed on the row; it advances only
                                ' for rows actually added, so skipped earlier rows do not use up
                                ' lines.
                                r("line_number") = i_line_number.ToString
                                r("doc_date") = doc_date
                                r("doc_num") = doc_num
                                r("debit") = debit
                                r("credit") = credit
                                r("balance") = balance
                                r("interest") = my_interest
                                r("check_in") = check_in
                                r("teller") = tid
                                r("total_pay") = total_pay
                                r("principal") = principal
                                r("service_fee") = service_fee
                                .Rows.Add(r)
                            End With
                            i_line_number = i_line_number + 1
                        End If
                    Next

                End If
            End With
        Catch ex As Exception
            ' Clearing after the message leaves the report empty rather than showing a partially
            ' built page.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookLoans").Clear()
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Fills the same table from dsTrandet.Tables(0), using the item names doc_date, doc_type,
    ''' doc_num, debit, credit, check_in and idtrandet. It uses the same padding, fold and
    ''' start-at-idtrandet rules as ProcessData2 but writes no interest, total pay, principal or
    ''' service values. Dates are formatted with a three-letter month pattern.
    ''' </summary>
    Private Sub ProcessData2_original()
        Try
            Dim bolIDTranDetStartPrinting As Boolean = False
            Dim total_balance As Double = 0
            Dim i_line_number As Integer = CInt(line_number)
            Dim i As Integer
            center_fold_done = False

            Dim total_page_1_2 As Integer = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            With dsTrandet.Tables(0)
                If .Rows.Count > 0 Then
                    If CheckBoxHeaderOnly.Checked Then
                        With myDataSetProcessed.Tables(0)
                            Dim r As DataRow : r = .NewRow
                            r("line_number") = "LN"
                            r("doc_date") = "DATE"
                            r("doc_num") = "REF#"
                            r("debit") = "LOAN"
                            r("credit") = "PAYMENT"
                            r("balance") = "BALANCE"
                            r("interest") = "INTEREST"
                            r("check_in") = "C"
                            r("teller") = "TID"
                            .Rows.Add(r)
                        End With
                        Exit Sub
                    End If
                    Dim z As Integer
                    For z = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim r As DataRow : r = .NewRow
                            r("line_number") = " " 'Even before processing the actual data, insert a line first.
                            .Rows.Add(r)
                        End With
                    Next

                    If line_number > 1 Then
                        For i = 1 To line_number - 1
                            'Fix the center fold here.
                            If Not center_fold_done Then
                                If i > page_1_line Then
                                    For z = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim r As DataRow : r = .NewRow
                                            r("line_number") = " "
                                            .Rows.Add(r)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            'Make sure that it will still loop here. IF a PAGE gets to many printing ITEMS then it wont print sometimes.. its buggy.
                            With myDataSetProcessed.Tables(0)
                                Dim r As DataRow : r = .NewRow
                                r("doc_date") = " " 'Even before processing the actual data, insert a line first.
                                .Rows.Add(r)
                            End With
                        Next

                    End If

                    ' As in ProcessData2, stops once the next line number would pass the end of
                    ' page 2, and balances accumulate only over rows read before that point.
                    For i = 0 To dsTrandet.Tables(0).Rows.Count - 1
                        If i_line_number > total_page_1_2 Then Exit For

                        Dim doc_date As String = Format(.Rows(i).Item("doc_date"), "MMM-dd-yy")
                        Dim doc_type As String = .Rows(i).Item("doc_type")
                        Dim doc_num As String = Trim(.Rows(i).Item("doc_num"))
                        Dim debit_loan As Double = Math.Round(.Rows(i).Item("debit"), 2)
                        Dim credit_loan As Double = Math.Round(.Rows(i).Item("credit"), 2)
                        Dim check_in As String = "" 'initialize ... this is not transfered at the datasource; appended here.
                        Dim tid As String = gsUserInitial

                        Dim debit As String = ""
                        Dim credit As String = ""
                        Dim balance As String = ""

                        If Not IsDBNull(.Rows(i).Item("check_in")) Then
                            check_in = .Rows(i).Item("check_in")
                        End If

                        total_balance = total_balance + Math.Round(debit_loan - credit_loan, 2)

                        debit = IIf(debit_loan = 0, "", FormatNumber(debit_loan, 2, TriState.True, TriState.True, TriState.UseDefault))
                        credit = IIf(credit_loan = 0, "", FormatNumber(credit_loan, 2, TriState.True, TriState.True, TriState.UseDefault))
                        balance = FormatNumber(total_balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                        Dim final_string As String
                        final_string = i_line_number.ToString.PadLeft(2, " ") & " " & doc_date.PadLeft(9, " ") & " " & doc_num.PadLeft(10, " ") & " " & debit.PadLeft(10, " ") & " " & credit.PadLeft(10, " ") & " " & balance.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & tid.PadLeft(3, " ")
                        ' The row id from dsTrandet is compared with idtrandet as held by the
                        ' form, and printing continues from the first match to the end.
                        If idtrandet = .Rows(i).Item("idtrandet") Then
                            bolIDTranDetStartPrinting = True
                        End If
                        If bolIDTranDetStartPrinting = True Then
                            If Not center_fold_done Then
                                If i_line_number > page_1_line Then
                                    For z = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim r As DataRow : r = .NewRow
                                            r("line_number") = " "
                                            .Rows.Add(r)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            With myDataSetProcessed.Tables(0)
                                Dim r As DataRow : r = .NewRow
                                r("line_number") = i_line_number.ToString
                                r("doc_date") = doc_date
                                r("doc_num") = doc_num
                                r("debit") = debit
                                r("credit") = credit
                                r("balance") = balance
                                r("check_in") = check_in
                                r("teller") = tid
                                .Rows.Add(r)
                            End With
                            i_line_number = i_line_number + 1
                        End If
                    Next

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try

    End Sub
End Class
