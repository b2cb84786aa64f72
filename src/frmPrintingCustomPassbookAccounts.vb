' Builds one account's passbook page and shows it in a ReportViewer using a fixed RDLC file.
' Before the form is used, the caller sets the grid of transaction rows, the selected transaction
' id and the starting passbook line through the write-only properties. A refresh first loads the
' "ACCOUNT PASSBOOK" printing parameters. It then rebuilds the PassbookAccounts table as one row
' per physical passbook line: margin blanks, filler for lines already used, a center-fold gap,
' then formatted transactions. Finally it binds that table and the font and header parameters to
' the report. A second path fills the table with only spacer rows and one column-label row.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Public Class frmPrintingCustomPassbookAccounts

    ''' <summary>
    ''' Source rows for the passbook. ProcessData2 reads the cells doc_date, doc_type, doc_num,
    ''' debit, credit, interest, balance, check_in and idtrandet by column name, so the grid passed
    ''' in needs every one of them.
    ''' </summary>
    Dim dgvTrandet As DataGridView
    Dim idtran As String
    Dim header_line As Boolean
    ''' <summary>
    ''' These are kept as strings and converted where they are used. On every refresh, page_1_line,
    ''' page_2_line, center_fold and starting_line are overwritten from the printing parameters.
    ''' line_number and idtrandet keep the values the caller set.
    ''' </summary>
    Dim client_code, account_name, idaccount_register, line_number, idtrandet, page_1_line, page_2_line, center_fold, starting_line, printing_font_size, printing_font_style As String
    ''' <summary>
    ''' Each build sets this to False at its start. It becomes True once the center-fold blank rows
    ''' are added, so the fold gap goes in at most once, whether the filler loop or the transaction
    ''' loop crosses page 1 first.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    Dim myAdapter As New MySqlDataAdapter
    Dim dsTrandet As New DataSet

    ''' <summary>
    ''' Typed dataset whose PassbookAccounts table is cleared and refilled by each build and then
    ''' bound to the report. Every column is filled with display text.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookAccounts2
    Dim DocType_ID As String = ""
    Dim doc_date As String = ""

    ''' <summary>
    ''' Holds the printing parameters loaded by the last refresh. ProcessData2 reads starting_line
    ''' from here directly, not from the string field.
    ''' </summary>
    Dim printing_para As ModuleStructures.PRINTING_PARAMETERS = New ModuleStructures.PRINTING_PARAMETERS
    Dim myDataSet As New DataSet

    ''' <summary>
    ''' Each setter takes Object and assigns it to a typed field by implicit conversion, so a value
    ''' that cannot convert raises an error at the assignment.
    ''' </summary>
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
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the report work holds the UI thread.
            Application.DoEvents()

            ' After Reset, the report path, parameters and data source all have to be set again
            ' before RefreshReport, which is why every refresh repeats them.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Accounts"
            ' The RDLC must define the PassbookAccounts dataset and the printing_font_size,
            ' printing_font_style and header_line parameters under exactly the names used below.
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookAccounts2.rdlc"


            ' This has to run before ProcessData2, because the build uses the page sizes, fold
            ' size and starting line taken from these parameters.
            printing_para = GetPrintingParameters("ACCOUNT PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line
            ' ProcessData2 catches its own errors. A failure part way through empties the table,
            ' so the report shows no partial passbook.
            ProcessData2()

            header_line = False ' reset
            If CheckBoxHeaderOnly.Checked = True Then
                header_line = True
            End If


            Dim printing_font_size As New ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim printing_font_style As New ReportParameter("printing_font_style", printing_para.printing_font)
            ' The Boolean is passed as the text "True" or "False".
            Dim header_line_report As New ReportParameter("header_line", CStr(header_line))
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_size})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_style})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_line_report})

            ReportViewer1.ShowProgress = True
            Dim rptDataSourceBatch_deposit As New ReportDataSource
            rptDataSourceBatch_deposit.Name = "dsPassbookAccounts2_PassbookAccounts"
            ' This binds the same table that ProcessData2 has just rebuilt. The source name must
            ' equal the dataset name in the RDLC.
            rptDataSourceBatch_deposit.Value = myDataSetProcessed.Tables("PassbookAccounts")
            Me.ReportViewer1.LocalReport.DataSources.Add(rptDataSourceBatch_deposit)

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
    Private Sub RefreshReport_PrintHeader()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Accounts"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookAccounts2.rdlc"


            ' Same sequence as RefreshReport, except that the table gets only spacer rows and one
            ' label row from ProcessData2_PrintHeader.
            printing_para = GetPrintingParameters("ACCOUNT PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line
            ProcessData2_PrintHeader()

            header_line = False ' reset when print header button is clicked


            Dim printing_font_size As New ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim printing_font_style As New ReportParameter("printing_font_style", printing_para.printing_font)
            ' On this path the parameter is always "False", whatever the check box shows.
            Dim header_line_report As New ReportParameter("header_line", CStr(header_line))
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_size})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_style})
            Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_line_report})

            ReportViewer1.ShowProgress = True

            Dim rptDataSourceBatch_deposit As New ReportDataSource
            rptDataSourceBatch_deposit.Name = "dsPassbookAccounts2_PassbookAccounts"
            rptDataSourceBatch_deposit.Value = myDataSetProcessed.Tables("PassbookAccounts")
            Me.ReportViewer1.LocalReport.DataSources.Add(rptDataSourceBatch_deposit)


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
        ' Prints whatever the viewer last rendered, so a refresh or a header build must run first.
        ReportViewer1.PrintDialog()
    End Sub
    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so returning to the form puts focus back on Refresh.
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Loads into dsTrandet the detail lines of posted, uncancelled transactions for the register
    ''' in idaccount_register. Rows are ordered by document date, with ties ordered by transaction
    ''' id.
    ''' </summary>
    Private Sub FillData()
        Dim sql_trandet As New MySqlCommand
        Try
            myDataSetProcessed.Tables("PassbookAccounts").Clear()
            ' Dropping the tables lets Fill create a fresh table with the query's columns, instead
            ' of adding to earlier rows.
            dsTrandet.Tables.Clear()


            sql_trandet.Connection = myConn

            sql_trandet.CommandText = "SELECT td.idtrandet,t.doc_date,dt.doc_type,d.doc_num,td.debit,td.credit,td.check_in " & _
            "FROM trandet td " & _
            "LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
            "LEFT JOIN tran t ON td.idtran=t.idtran " & _
            "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type " & _
            "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
             "WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' " & _
                "ORDER BY t.doc_date,t.idtran"
            ' If idaccount_register is Nothing, it is sent as an empty string rather than NULL.
            sql_trandet.Parameters.AddWithValue("@idaccount_register", If(idaccount_register, ""))
            sql_trandet.ExecuteNonQuery()
            myAdapter.SelectCommand = sql_trandet
            myAdapter.Fill(dsTrandet)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sql_trandet.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the page row by row in print order. First come the top-margin blanks, then filler
    ''' for lines already used, with the fold gap when page 1 is passed. Last come transactions from
    ''' the selected one onward, numbered from line_number, until the passbook's line count is
    ''' reached.
    ''' </summary>
    Private Sub ProcessData2()
        Dim i, ctr As Integer
        Dim doc_num, ref_num, txn_id, doc_type, check_in, year_added As String
        Dim doc_date As String

        Dim debit, credit As Double

        Dim FLAG_LINE As Boolean

        Dim interest, balance As Double
        Dim withdrawal, deposit As String
        Dim prev_balance As Double

        Dim line_ctr, current_line As Integer
        Dim line As String
        Dim lines_parsed As Integer
        Dim teller As String
        Dim rateOfInterest As String
        Dim StrBalance As String

        Try

            FLAG_LINE = False
            prev_balance = 0
            ' The passbook line the first new transaction prints on. It only advances when a
            ' transaction row is actually added.
            current_line = CInt(line_number)
            center_fold_done = False ' meaning the one line center fold not yet done

            ' check if we reached the limit
            lines_parsed = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            myDataSetProcessed.Tables("PassbookAccounts").Clear()


            With dgvTrandet
                ' With an empty grid nothing is added, even in header-only mode, so the report
                ' shows an empty table.
                If .Rows.Count > 0 Then

                    ' Header-only mode adds a single label row and returns, with no margin or
                    ' filler rows.
                    If CheckBoxHeaderOnly.Checked = True Then
                        With myDataSetProcessed.Tables(0)
                            Dim rowID As DataRow = .NewRow
                            doc_num = "LN"
                            doc_date = "DATE"
                            doc_type = "REF"
                            ref_num = "NUMBER"
                            txn_id = "W/DRAWAL"
                            deposit = "DEPOSIT"
                            rateOfInterest = "INTEREST"
                            StrBalance = "BALANCE"
                            check_in = "C"
                            year_added = "TID"

                            rowID.Item("line_number") = doc_num
                            rowID.Item("doc_date") = doc_date
                            rowID.Item("doc_type") = doc_type
                            rowID.Item("doc_num") = ref_num
                            rowID.Item("debit") = txn_id
                            rowID.Item("credit") = deposit
                            rowID.Item("interest") = rateOfInterest
                            rowID.Item("balance") = StrBalance
                            rowID.Item("check_in") = check_in
                            rowID.Item("teller") = year_added

                            .Rows.Add(rowID)
                        End With
                        Exit Sub
                    End If
                    ' Top-margin blank rows. They are not passbook lines, so they move neither
                    ' current_line nor the fold point.
                    For line_ctr = 1 To CInt(printing_para.starting_line)
                        With myDataSetProcessed.Tables(0)
                            Dim rowID As DataRow = .NewRow

                            rowID.Item("line_number") = " "
                            .Rows.Add(rowID)
                        End With
                    Next

                    If line_number > 1 Then


                        For line_ctr = 1 To line_number - 1
                            If Not center_fold_done Then
                                ' The fold is triggered only by the first line past page 1. A
                                ' line_ctr equal to page_1_line still belongs to page 1.
                                If line_ctr > page_1_line Then
                                    For i = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim rowID As DataRow = .NewRow

                                            rowID.Item("line_number") = " "
                                            .Rows.Add(rowID)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If
                            ' Each filler row holds the place of a line already printed earlier,
                            ' so the next entry lands below it.
                            With myDataSetProcessed.Tables(0)
                                Dim rowID As DataRow = .NewRow
                                rowID.Item("doc_date") = " "
                                .Rows.Add(rowID)
                            End With
                        Next
                    End If
                    For i = 0 To .Rows.Count - 1
                        If current_line > lines_parsed Then
                            ' stop to populating the report  
                            Exit For
                        End If
                        doc_date = Format(.Rows(i).Cells("doc_date").Value, "MMM-dd-yy")
                        ' The date that prints is in MM/dd/yy form.
                        doc_date = Format(.Rows(i).Cells("doc_date").Value, "MM/dd/yy")
                        doc_type = .Rows(i).Cells("doc_type").Value
                        ref_num = Trim(.Rows(i).Cells("doc_num").Value)
                        ' Math.Round on a DBNull cell throws. That ends the loop, and the catch
                        ' empties the table.
                        debit = Math.Round(.Rows(i).Cells("debit").Value, 2)
                        credit = Math.Round(.Rows(i).Cells("credit").Value, 2)
                        interest = Math.Round(.Rows(i).Cells("interest").Value, 2)

                        ' These are reset for each row so that values from the previous
                        ' transaction never carry over.
                        check_in = ""
                        teller = gsUserInitial

                        withdrawal = ""
                        deposit = ""
                        rateOfInterest = ""
                        StrBalance = ""
                        line = ""

                        ' Any non-null check_in value marks the row as CHK, whatever its content.
                        If Not IsDBNull(.Rows(i).Cells("check_in").Value) Then
                            check_in = "CHK"
                        End If
                        balance = Math.Round(.Rows(i).Cells("balance").Value, 2)

                        ' A zero debit, credit or interest prints as blank, but the balance always
                        ' prints, even as 0.00. The parentheses flag shows a negative as (5.00)
                        ' instead of -5.00.
                        withdrawal = IIf(debit = 0, "", FormatNumber(debit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        deposit = IIf(credit = 0, "", FormatNumber(credit, 2, TriState.True, TriState.True, TriState.UseDefault))
                        rateOfInterest = IIf(interest = 0, "", FormatNumber(interest, 2, TriState.True, TriState.True, TriState.UseDefault))
                        StrBalance = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                        line = (current_line.ToString).PadLeft(2, " ") & " " & _
                        doc_date.PadLeft(9, " ") & " " & ref_num.PadLeft(10, " ") & " " & withdrawal.PadLeft(10, " ") & " " & deposit.PadLeft(10, " ") & " " & rateOfInterest.PadLeft(10, " ") & " " & StrBalance.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & teller.PadLeft(3, " ")

                        ' Once the selected transaction is reached, FLAG_LINE stays True, so that
                        ' row and every later one print. If no row matches idtrandet, only margin
                        ' and filler rows appear.
                        If idtrandet = .Rows(i).Cells("idtrandet").Value Then
                            FLAG_LINE = True
                        End If

                        If FLAG_LINE Then
                            If Not center_fold_done Then
                                ' Same fold rule as the filler loop, skipped when the filler loop
                                ' has already added the fold.
                                If current_line > page_1_line Then
                                    For ctr = 1 To CInt(center_fold)
                                        With myDataSetProcessed.Tables(0)
                                            Dim rowID As DataRow = .NewRow

                                            rowID.Item("line_number") = " "
                                            .Rows.Add(rowID)
                                        End With
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim rowID As DataRow = .NewRow
                                ' The row carries its passbook line number as text, so numbering
                                ' continues from the caller's line_number.
                                rowID.Item("line_number") = (current_line).ToString
                                rowID.Item("doc_date") = doc_date
                                rowID.Item("doc_type") = doc_type
                                rowID.Item("doc_num") = ref_num
                                rowID.Item("debit") = withdrawal
                                rowID.Item("credit") = deposit
                                rowID.Item("interest") = rateOfInterest
                                rowID.Item("balance") = StrBalance
                                rowID.Item("check_in") = check_in
                                rowID.Item("teller") = teller
                                .Rows.Add(rowID)
                            End With
                            ' Only printed rows advance the line, so the limit check counts
                            ' passbook lines, not grid rows.
                            current_line = current_line + 1
                        End If

                    Next i
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookAccounts").Clear()
        End Try


    End Sub
    ''' <summary>
    ''' Builds header output only: TextBoxHeaderSpace.Text blank rows followed by the label row.
    ''' Unlike header-only mode in ProcessData2, it does not need the grid to have rows.
    ''' </summary>
    Private Sub ProcessData2_PrintHeader()
        Dim i As Integer
        Dim doc_num, ref_num, txn_id, doc_type, check_in, year_added As String
        Dim doc_date As String

        Dim deposit, rateOfInterest, StrBalance As String

        Dim FLAG_LINE As Boolean

        Dim prev_balance As Double

        Dim current_line As Integer
        Dim lines_parsed As Integer

        Try

            FLAG_LINE = False
            prev_balance = 0
            current_line = CInt(line_number)
            center_fold_done = False ' meaning the one line center fold not yet done

            ' check if we reached the limit
            lines_parsed = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            myDataSetProcessed.Tables("PassbookAccounts").Clear()

            ' CInt of a blank or non-numeric entry throws before any row is added, so the table
            ' stays empty after the message. Zero or a negative value adds no spacer rows.
            For i = 1 To CInt(TextBoxHeaderSpace.Text)
                With myDataSetProcessed.Tables(0)
                    Dim rowID As DataRow = .NewRow

                    rowID.Item("line_number") = " "
                    .Rows.Add(rowID)
                End With
            Next

            With myDataSetProcessed.Tables(0)
                Dim rowID As DataRow = .NewRow
                doc_num = "LN"
                doc_date = "DATE"
                doc_type = "REF"
                ref_num = "NUMBER"
                txn_id = "W/DRAWAL"
                deposit = "DEPOSIT"
                rateOfInterest = "INTEREST"
                StrBalance = "BALANCE"
                check_in = "C"
                year_added = "TID"

                rowID.Item("line_number") = doc_num
                rowID.Item("doc_date") = doc_date
                rowID.Item("doc_type") = doc_type
                rowID.Item("doc_num") = ref_num
                rowID.Item("debit") = txn_id
                rowID.Item("credit") = deposit
                rowID.Item("interest") = rateOfInterest
                rowID.Item("balance") = StrBalance
                rowID.Item("check_in") = check_in
                rowID.Item("teller") = year_added

                .Rows.Add(rowID)
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Replaces whatever table contents a refresh built with the header-only layout.
        RefreshReport_PrintHeader()
    End Sub
End Class
