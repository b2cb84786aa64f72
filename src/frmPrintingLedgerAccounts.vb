' Builds a passbook-style account ledger printout and shows it in a ReportViewer, laying rows out
' so each lands on the right physical line of a passbook. The caller hands over the transaction
' grid and the passbook position through the write-only properties. RefreshReport or
' RefreshReport_PrintHeader then loads the "ACCOUNT LEDGER" layout with GetPrintingParameters,
' fills the PassbookAccounts table of myDataSetProcessed through ProcessData2 or
' ProcessData2_PrintHeader, and binds that table to a fixed RDLC file. Blank rows fill the top
' margin, the lines already printed and the centre fold, so one table row maps to one printed
' line.
Imports MySql.Data.MySqlClient
Public Class frmPrintingLedgerAccounts

    ''' <summary>
    ''' Each *_pass property only stores its value in the matching field, and nothing is checked
    ''' until a report is built. Both refresh routines overwrite page_1_line, page_2_line,
    ''' center_fold and starting_line from the printing parameters, so values passed for those four
    ''' do not reach the layout.
    ''' </summary>
    WriteOnly Property dgvTrandet_pass()
        Set(ByVal value)
            dgvTrandet = value
        End Set
    End Property
    WriteOnly Property idtran_pass()
        Set(ByVal value)
            idtran = value
        End Set
    End Property
    WriteOnly Property client_code_pass()
        Set(ByVal value)
            client_code = value
        End Set
    End Property
    WriteOnly Property account_name_pass()
        Set(ByVal value)
            account_name = value
        End Set
    End Property
    WriteOnly Property idaccount_register_pass()
        Set(ByVal value)
            idaccount_register = value
        End Set
    End Property
    WriteOnly Property line_number_pass()
        Set(ByVal value)
            line_number = value
        End Set
    End Property
    WriteOnly Property idtrandet_pass()
        Set(ByVal value)
            idtrandet = value
        End Set
    End Property
    WriteOnly Property page_1_line_pass()
        Set(ByVal value)
            page_1_line = value
        End Set
    End Property
    WriteOnly Property page_2_line_pass()
        Set(ByVal value)
            page_2_line = value
        End Set
    End Property
    WriteOnly Property center_fold_pass()
        Set(ByVal value)
            center_fold = value
        End Set
    End Property
    WriteOnly Property starting_line_pass()
        Set(ByVal value)
            starting_line = value
        End Set
    End Property
    WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property
    WriteOnly Property printing_font_style_pass()
        Set(ByVal value)
            printing_font_style = value
        End Set
    End Property
    ''' <summary>
    ''' The grid is read at build time, not copied here. ProcessData2 expects columns doc_date,
    ''' doc_type, doc_num, debit, credit, interest, balance, check_in and idtrandet, and a missing
    ''' column throws and ends the build.
    ''' </summary>
    Dim dgvTrandet As DataGridView
    Dim idtran As String
    Dim client_code As String
    Dim account_name As String
    Dim idaccount_register As String
    ''' <summary>
    ''' The passbook line where the next entry prints. It is held as text and converted to a number
    ''' wherever it is used.
    ''' </summary>
    Dim line_number As String
    ''' <summary>
    ''' Detail id of the first grid row to print. Grid rows before the row with this id are left off
    ''' the printout.
    ''' </summary>
    Dim idtrandet As String
    Dim page_1_line As String
    Dim page_2_line As String
    Dim center_fold As String
    Dim starting_line As String
    Dim printing_font_size As String
    Dim printing_font_style As String

    ''' <summary>
    ''' Set when the centre-fold gap has been inserted, so the gap appears at most once per build.
    ''' Each build resets it to False before adding rows.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the ledger from the grid and renders it. Errors from any step, including those
    ''' rethrown by ProcessData2, are shown in a message box, and the viewer is then not refreshed.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Reset discards the previous report definition. This is why the path, parameters and
            ' data source are all set again below on every call.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Accounts"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingLedgerAccounts.rdlc"

            'we can still use the existing code on getting the printing parameter
            printing_para = GetPrintingParameters("ACCOUNT LEDGER")
            ' These layout values must be in place before ProcessData2 runs, because it reads all
            ' four of them.
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            ProcessData2()

            ' Font size and style come from printing_para, not from the printing_font_size or
            ' printing_font_style fields. The parameter names must match parameters declared in
            ' the RDLC, and SetParameters needs ReportPath set first.
            Dim font_size_para As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim font_style_para As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_style", printing_para.printing_font)

            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {font_size_para})
            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {font_style_para})


            ReportViewer1.ShowProgress = True

            ' This refresh the localview dataset and datasource
            Dim rd As New Microsoft.Reporting.WinForms.ReportDataSource()
            ' This name must match the dataset name the RDLC expects, or rendering fails with a
            ' missing data source error.
            rd.Name = "dsPassbookAccounts2_PassbookAccounts"
            rd.Value = Me.myDataSetProcessed.Tables("PassbookAccounts")

            ReportViewer1.LocalReport.DataSources.Add(rd)

            'This section forced the page to refresh and fit after rerun
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ' Percent mode uses the viewer's current ZoomPercent, so the zoom level is kept across
            ' reruns.
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            Application.DoEvents()

            ' Renders the report from the rows ProcessData2 left in PassbookAccounts.
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on error alike, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as RefreshReport but builds only the caption row.
    ''' ProcessData2_PrintHeader shows its own errors and does not rethrow them, so this routine
    ''' still binds and renders whatever rows the table holds.
    ''' </summary>
    Private Sub RefreshReport_PrintHeader()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Accounts"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingLedgerAccounts.rdlc"

            'we can still use the existing code on getting the printing parameter
            printing_para = GetPrintingParameters("ACCOUNT LEDGER")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            ProcessData2_PrintHeader()

            Dim font_size_para As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_size", printing_para.printing_font_size)
            Dim font_style_para As New Microsoft.Reporting.WinForms.ReportParameter("printing_font_style", printing_para.printing_font)

            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {font_size_para})
            ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {font_style_para})


            ReportViewer1.ShowProgress = True

            ' This refresh the localview dataset and datasource
            Dim rd As New Microsoft.Reporting.WinForms.ReportDataSource()
            rd.Name = "dsPassbookAccounts2_PassbookAccounts"
            rd.Value = Me.myDataSetProcessed.Tables("PassbookAccounts")

            ReportViewer1.LocalReport.DataSources.Add(rd)

            'This section forced the page to refresh and fit after rerun
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            Application.DoEvents()

            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds and renders the full ledger from the current grid.
    ''' </summary>
    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' Prints whatever the viewer last rendered. Pressing Refresh first makes the printout
        ' match the current grid and settings.
        ReportViewer1.PrintDialog()
    End Sub
    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Focus returns to the Refresh button each time the form is activated, so Enter or Space
        ' triggers a rebuild.
        ButtonRefresh.Focus()
    End Sub

    ''' <summary>
    ''' Adapter and dataset used only by FillData. FillData puts its query result into dsTrandet,
    ''' not into the grid ProcessData2 reads.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim dsTrandet As New DataSet
    ''' <summary>
    ''' Loads the posted, non-cancelled transaction details of the account register held in
    ''' idaccount_register, ordered by document date and then by transaction id. Errors are shown in
    ''' a message box and leave dsTrandet empty.
    ''' </summary>
    Private Sub FillData()
        Dim mySqlCommand2 As New MySqlCommand
        Try
            myDataSetProcessed.Tables("PassbookAccounts").Clear()
            ' Removing the tables, not only their rows, makes each Fill start a fresh result table
            ' instead of adding rows to an earlier one.
            dsTrandet.Tables.Clear()
            mySqlCommand2.Connection = myConn
            ' The inner join effect comes from the WHERE on ta and t. Detail rows with no account
            ' link, or whose transaction is unposted or cancelled, are dropped even though the
            ' joins are LEFT JOINs.
            mySqlCommand2.CommandText = "SELECT td.idtrandet,t.doc_date,dt.doc_type,d.doc_num,td.debit,td.credit,td.check_in " & _
                "FROM trandet td LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                "LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type " & _
                "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                "WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' " & _
                "ORDER BY t.doc_date,t.idtran"
            mySqlCommand2.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            ' ExecuteNonQuery needs myConn to be open already. Fill below runs the same SELECT
            ' again through the adapter.
            mySqlCommand2.ExecuteNonQuery()
            myAdapter.SelectCommand = mySqlCommand2
            myAdapter.Fill(dsTrandet)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySqlCommand2.Dispose()
        End Try
    End Sub

    Dim myDataSet As New DataSet

    ''' <summary>
    ''' Typed dataset bound to the report. Code below uses Tables(0) and Tables("PassbookAccounts")
    ''' for the same table, so PassbookAccounts must stay the first table in dsPassbookAccounts2.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookAccounts2
    Dim DocType_ID As String = ""
    Dim doc_date As String = ""

    ''' <summary>
    ''' Replaced by GetPrintingParameters on every refresh. ProcessData2 also reads starting_line
    ''' from it directly.
    ''' </summary>
    Dim printing_para As New PRINTING_PARAMETERS
    Private Sub ProcessData2()
        Try
            Dim line_counter As Integer
            Dim lineover_lineflag As Boolean = False
            Dim runningbalance As Double = 0
            ' line_number is text from line_number_pass and is converted to Integer here.
            ' Non-numeric text throws, and the catch below passes the error on, so RefreshReport
            ' renders nothing.
            line_counter = line_number
            ' Reset for each build so the fold gap can be inserted again.
            center_fold_done = False
            Dim total_page_lines As Integer
            ' Total lines the passbook holds across both pages, for example 12 + 12 = 24. Detail
            ' printing stops once line_counter passes this value.
            total_page_lines = CDbl(page_1_line) + CDbl(page_2_line)
            ' Clearing first means each build replaces the previous rows instead of adding to
            ' them.
            myDataSetProcessed.Tables("PassbookAccounts").Clear()

            With dgvTrandet
                ' An empty grid leaves the table empty, including in header-only mode, so the
                ' report renders no rows.
                If .Rows.Count > 0 Then

                    ' Header-only mode adds a single caption row with no top-margin blanks and no
                    ' details, then returns.
                    If CheckBoxHeaderOnly.Checked = True Then
                        ' -----------------------------------------------------------
                        Dim drowPassbookAccounts As DataRow
                        Dim temp_line_number As String
                        Dim temp_doctype As String
                        Dim temp_docref As String
                        Dim temp_docnum As String
                        Dim temp_debit As String
                        Dim temp_credit As String
                        Dim temp_interest As String
                        Dim temp_checkin As String
                        Dim temp_balance As String
                        Dim temp_teller As String

                        temp_line_number = "LN"
                        temp_doctype = "DATE"
                        temp_docref = "REF"
                        temp_docnum = "NUMBER"
                        temp_debit = "W/DRAWAL"
                        temp_credit = "DEPOSIT"
                        temp_interest = "INTEREST"
                        temp_balance = "BALANCE"
                        temp_checkin = "C"
                        temp_teller = "TID"

                        drowPassbookAccounts = myDataSetProcessed.Tables(0).NewRow()

                        drowPassbookAccounts.Item("line_number") = temp_line_number
                        drowPassbookAccounts.Item("doc_date") = temp_doctype
                        drowPassbookAccounts.Item("doc_type") = temp_docref
                        drowPassbookAccounts.Item("doc_num") = temp_docnum
                        drowPassbookAccounts.Item("debit") = temp_debit
                        drowPassbookAccounts.Item("credit") = temp_credit
                        drowPassbookAccounts.Item("interest") = temp_interest
                        drowPassbookAccounts.Item("balance") = temp_balance
                        drowPassbookAccounts.Item("check_in") = temp_checkin
                        drowPassbookAccounts.Item("teller") = temp_teller
                        myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts)
                        ' -----------------------------------------------------------
                        Exit Sub

                    Else
                        ' Blank rows for the top margin. A starting_line of 0 adds none.
                        For A As Integer = 1 To printing_para.starting_line
                            ' -----------------------------------------------------------
                            Dim drowPassbookAccounts As DataRow
                            Dim temp_line_number As String


                            temp_line_number = " "


                            drowPassbookAccounts = myDataSetProcessed.Tables(0).NewRow()

                            drowPassbookAccounts.Item("line_number") = temp_line_number

                            myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts)
                            ' -----------------------------------------------------------
                        Next

                        ' Adds one blank row for each line already used, so the first new entry
                        ' prints on line_number. For line_number 1 no blanks are added.
                        If line_number > 1 Then
                            'this section is to add the lines to make the details align 
                            For index As Integer = 1 To line_number - 1 Step 1
                                ' -----------------------------------------------------------
                                Dim drowPassbookAccounts As DataRow
                                Dim temp_doc_date As String


                                temp_doc_date = " "


                                ' ------------------ This is to handle printing in the centerfold -----------------
                                If center_fold_done = False Then
                                    ' The fold gap goes in before the first skipped line past page
                                    ' 1. With page_1 12 and line_number 14, the 3 fold blanks come
                                    ' before the 13th skip blank, and center_fold_done stops the
                                    ' detail loop from adding them again.
                                    If index > page_1_line Then
                                        For Z As Integer = 1 To center_fold
                                            ' -----------------------------------------------------------
                                            Dim drowPassbookAccounts2 As DataRow
                                            Dim temp_line_number2 As String


                                            temp_line_number2 = " "


                                            drowPassbookAccounts2 = myDataSetProcessed.Tables(0).NewRow()

                                            drowPassbookAccounts2.Item("line_number") = temp_line_number2

                                            myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts2)
                                            ' -----------------------------------------------------------
                                        Next
                                        center_fold_done = True
                                    End If
                                End If
                                ' ------------------ This is to handle printing in the centerfold -----------------

                                drowPassbookAccounts = myDataSetProcessed.Tables(0).NewRow()

                                ' Setting only doc_date gives a row that prints as an empty line.
                                ' The margin and fold rows do the same through line_number.
                                drowPassbookAccounts.Item("doc_date") = temp_doc_date

                                myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts)
                                ' -----------------------------------------------------------
                            Next
                        End If


                        ' Walks the grid in its display order. Rows before the idtrandet match are
                        ' read and formatted but not added.
                        For S = 0 To .Rows.Count - 1

                            ' line_counter moves only when a row is printed, so this ends the loop
                            ' once the last passbook line is used. If line_number already exceeds
                            ' the capacity, no detail row is printed.
                            If line_counter > total_page_lines Then
                                Exit For
                            End If


                            Dim des As String
                            Dim docnum As String
                            Dim doctype As String
                            Dim debit As Double
                            Dim credit As Double
                            Dim check_in As String
                            Dim interest_value As Double
                            Dim teller_id As String
                            Dim doc_amount As String

                            des = Format(.Rows(S).Cells("doc_date").Value, "MMM-dd-yy")

                            ' This second format is the one kept, for example 03/07/24 for that
                            ' date.
                            des = Format(.Rows(S).Cells("doc_date").Value, "MM/dd/yy")
                            doctype = .Rows(S).Cells("doc_type").Value
                            docnum = Trim(.Rows(S).Cells("doc_num").Value)
                            ' A DBNull in debit, credit, interest or balance cannot convert to
                            ' Double. It throws and ends the build through the catch below.
                            debit = Math.Round(.Rows(S).Cells("debit").Value, 2)
                            credit = Math.Round(.Rows(S).Cells("credit").Value, 2)
                            interest_value = Math.Round(.Rows(S).Cells("interest").Value, 2)
                            check_in = ""
                            ' The teller column shows gsUserInitial on every row, not a value
                            ' taken from the grid.
                            teller_id = gsUserInitial

                            Dim debit_amount As String = ""
                            Dim credit_amount As String = ""
                            Dim interest_amount As String = ""
                            Dim runningbalance_amount As String = ""
                            doc_amount = ""

                            ' Only check_in is guarded against DBNull. A null check_in prints
                            ' blank.
                            If Not IsDBNull(dgvTrandet.Rows(S).Cells("check_in").Value) Then
                                check_in = dgvTrandet.Rows(S).Cells("check_in").Value
                            End If
                            ' The balance is taken as shown in the grid for each row, not summed
                            ' here.
                            runningbalance = Math.Round(.Rows(S).Cells("balance").Value, 2)

                            ' Zero amounts print as blanks rather than 0.00. Nonzero amounts get
                            ' two decimals, so 1500 prints as 1,500.00 under common regional
                            ' settings.
                            debit_amount = IIf(debit = 0, "", FormatNumber(debit, 2))
                            credit_amount = IIf(credit = 0, "", FormatNumber(credit, 2))
                            interest_amount = IIf(interest_value = 0, "", FormatNumber(interest_value, 2))
                            runningbalance_amount = IIf(runningbalance = 0, "", FormatNumber(runningbalance, 2))


                            doc_amount = (line_counter.ToString).PadLeft(2, " ") & " " & des.PadLeft(9, " ") & " " & docnum.PadLeft(10, " ") & " " & debit_amount.PadLeft(10, " ") & " " & credit_amount.PadLeft(10, " ") & " " & interest_amount.PadLeft(10, " ") & " " & runningbalance_amount.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & teller_id.PadLeft(3, " ")

                            ' The flag is never cleared, so every row from the first match onward
                            ' is printed. If no grid row matches idtrandet, only blank rows are
                            ' produced.
                            If idtrandet = .Rows(S).Cells("idtrandet").Value Then
                                lineover_lineflag = True
                            End If

                            '------------------------------------------------------------------------

                            If lineover_lineflag = True Then
                                ' -----------------------------------------------------------
                                Dim drowPassbookAccounts As DataRow

                                ' ------------------ This is to handle printing in the centerfold -----------------
                                If center_fold_done = False Then
                                    If line_counter > page_1_line Then
                                        For Z As Integer = 1 To center_fold
                                            ' -----------------------------------------------------------
                                            Dim drowPassbookAccounts2 As DataRow
                                            Dim temp_line_number2 As String


                                            temp_line_number2 = " "


                                            drowPassbookAccounts2 = myDataSetProcessed.Tables(0).NewRow()

                                            drowPassbookAccounts2.Item("line_number") = temp_line_number2

                                            myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts2)
                                            ' -----------------------------------------------------------
                                        Next
                                        center_fold_done = True
                                    End If
                                End If
                                ' ------------------ This is to handle printing in the centerfold -----------------

                                drowPassbookAccounts = myDataSetProcessed.Tables(0).NewRow()

                                ' The printed line number comes from the counter, so it continues
                                ' on from line_number.
                                drowPassbookAccounts.Item("line_number") = line_counter.ToString
                                drowPassbookAccounts.Item("doc_date") = des
                                drowPassbookAccounts.Item("doc_type") = doctype
                                drowPassbookAccounts.Item("doc_num") = docnum
                                drowPassbookAccounts.Item("debit") = debit_amount
                                drowPassbookAccounts.Item("credit") = credit_amount
                                drowPassbookAccounts.Item("interest") = interest_amount
                                drowPassbookAccounts.Item("balance") = runningbalance_amount
                                drowPassbookAccounts.Item("check_in") = check_in
                                drowPassbookAccounts.Item("teller") = teller_id
                                myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts)
                                ' -----------------------------------------------------------
                                line_counter = line_counter + 1
                            End If
                        Next
                    End If
                End If
            End With

        Catch ex As Exception
            ' Any exception stops the build. The error is passed on, so RefreshReport shows it
            ' and renders nothing.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Builds a table holding TextBoxHeaderSpace blank rows followed by one caption row. It does
    ''' not read the grid. Errors are shown here and not rethrown.
    ''' </summary>
    Private Sub ProcessData2_PrintHeader()
        Try
            Dim line_counter As Integer
            Dim lineover_lineflag As Boolean = False
            Dim runningbalance As Double = 0
            ' If line_number is not numeric, the error is caught before the clear below. The table
            ' then keeps the rows from the previous build, and those are rendered.
            line_counter = line_number
            center_fold_done = False
            Dim total_page_lines As Integer
            total_page_lines = CDbl(page_1_line) + CDbl(page_2_line)
            myDataSetProcessed.Tables("PassbookAccounts").Clear()

            ' TextBoxHeaderSpace.Text is converted to a number for the loop bound. Non-numeric
            ' text throws and leaves the table empty, and 0 adds no margin rows.
            For A As Integer = 1 To TextBoxHeaderSpace.Text
                ' -----------------------------------------------------------
                Dim drowPassbookAccounts As DataRow
                Dim temp_line_number As String


                temp_line_number = " "


                drowPassbookAccounts = myDataSetProcessed.Tables(0).NewRow()

                drowPassbookAccounts.Item("line_number") = temp_line_number

                myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts)
                ' -----------------------------------------------------------
            Next

            ' -----------------------------------------------------------
            Dim drowPassbookAccounts2 As DataRow
            Dim temp_line_number2 As String
            Dim temp_doctype As String
            Dim temp_docref As String
            Dim temp_docnum As String
            Dim temp_debit As String
            Dim temp_credit As String
            Dim temp_interest As String
            Dim temp_checkin As String
            Dim temp_balance As String
            Dim temp_teller As String

            temp_line_number2 = "LN"
            temp_doctype = "DATE"
            temp_docref = "REF"
            temp_docnum = "NUMBER"
            temp_debit = "W/DRAWAL"
            temp_credit = "DEPOSIT"
            temp_interest = "INTEREST"
            temp_balance = "BALANCE"
            temp_checkin = "C"
            temp_teller = "TID"

            ' Captions are placed in the same columns that ProcessData2 fills for detail rows.
            drowPassbookAccounts2 = myDataSetProcessed.Tables(0).NewRow()

            drowPassbookAccounts2.Item("line_number") = temp_line_number2
            drowPassbookAccounts2.Item("doc_date") = temp_doctype
            drowPassbookAccounts2.Item("doc_type") = temp_docref
            drowPassbookAccounts2.Item("doc_num") = temp_docnum
            drowPassbookAccounts2.Item("debit") = temp_debit
            drowPassbookAccounts2.Item("credit") = temp_credit
            drowPassbookAccounts2.Item("interest") = temp_interest
            drowPassbookAccounts2.Item("balance") = temp_balance
            drowPassbookAccounts2.Item("check_in") = temp_checkin
            drowPassbookAccounts2.Item("teller") = temp_teller
            myDataSetProcessed.Tables(0).Rows.Add(drowPassbookAccounts2)
            ' -----------------------------------------------------------


        Catch ex As Exception
            ' The message is shown and the caller continues, rendering whatever rows were added
            ' before the error.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints only the caption row, preceded by the number of blank lines set in
    ''' TextBoxHeaderSpace.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport_PrintHeader()
    End Sub
End Class
