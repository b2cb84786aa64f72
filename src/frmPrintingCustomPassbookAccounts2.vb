' Builds one passbook page for an account and shows it in a ReportViewer for printing. The caller
' fills the write-only properties (the entry grid, the starting passbook line and the entry id to
' print from). Refresh then runs RefreshReport, which loads the ACCOUNT PASSBOOK printing
' parameters, has ProcessData2 rebuild the PassbookAccounts table of the typed dataset, and binds
' that table to the local report. ProcessData2 pads with blank rows so each printed entry lands on
' its physical passbook line, and adds a gap once to clear the center fold. Button1 takes a second
' path that prints only a column header after a chosen number of blank rows; both paths share the
' dataset and page-layout fields.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Public Class frmPrintingCustomPassbookAccounts2


    ''' <summary>
    ''' Each _pass property only stores its value in the matching field. ProcessData2 reads this
    ''' grid's cells by column name, so it must carry idtrandet, doc_date, doc_type, doc_num, debit,
    ''' credit, interest, balance and check_in columns.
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
    ''' <summary>
    ''' This is the passbook line for the first printed entry. ProcessData2 converts it with CInt,
    ''' so it must be numeric, and each line above it becomes a blank row.
    ''' </summary>
    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property
    ''' <summary>
    ''' Grid rows are skipped until one whose idtrandet equals this value. That row and every row
    ''' after it are printed, so an id not found in the grid gives a page with spacer rows but no
    ''' entries.
    ''' </summary>
    Public WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            idtrandet = value
        End Set
    End Property
    ''' <summary>
    ''' RefreshReport and RefreshReport_PrintHeader reload page_1_line, page_2_line, center_fold and
    ''' starting_line from the printing parameters, replacing whatever these properties stored.
    ''' </summary>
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

    Dim dgvTrandet As DataGridView
    Dim idtran As String
    ''' <summary>
    ''' This reaches the report as the text of the Boolean, True or False, through the header_line
    ''' parameter.
    ''' </summary>
    Dim header_line As Boolean
    Dim client_code As String
    Dim account_name As String
    Dim idaccount_register As String
    Dim line_number As String
    Dim idtrandet As String


    Dim page_1_line As String
    Dim page_2_line As String
    Dim center_fold As String
    Dim starting_line As String
    Dim printing_font_size As String
    Dim printing_font_style As String
    ''' <summary>
    ''' Each processing pass sets this to False and then to True once the fold gap has been added,
    ''' so the gap goes in at most once per pass.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    Dim myAdapter As New MySqlDataAdapter
    Dim dsTrandet As New DataSet
    ''' <summary>
    ''' The PassbookAccounts table of this dataset is the report's data. Rows are added through
    ''' Tables(0) but the table is cleared and bound by name, so the code relies on PassbookAccounts
    ''' being the first table.
    ''' </summary>
    Dim myDataSetProcessed As New dsPassbookAccounts2
    Dim DocType_ID As String = ""
    Dim doc_date As String = ""

    ''' <summary>
    ''' GetPrintingParameters fills this on every refresh. ProcessData2 reads starting_line straight
    ''' from it, and the report reads the font values from it.
    ''' </summary>
    Dim printing_para As ModuleStructures.PRINTING_PARAMETERS = New ModuleStructures.PRINTING_PARAMETERS
    Dim myDataSet As New DataSet

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refresh the current report.
    ''' </summary>
    Private Sub RefreshReport()
        ' Resetting the viewer and clearing its data sources first keeps a repeated refresh from
        ' adding a second data source to the report.
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the slow work starts.
            Application.DoEvents()
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Accounts"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookAccounts3.rdlc"

            ' The layout values must be loaded before ProcessData2, which converts them with CDbl
            ' and CInt. An empty or non-numeric value throws there and is caught inside that
            ' method.
            printing_para = GetPrintingParameters("ACCOUNT PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            'region Process Data
            ProcessData2()
            'endregion

            Dim printing_font_size As ReportParameter
            Dim printing_font_style As ReportParameter
            Dim header_line_parameter As ReportParameter

            header_line = False
            ' With the header-only box ticked, ProcessData2 emits only the title row, and the
            ' report also receives header_line as True.
            If CheckBoxHeaderOnly.Checked = True Then
                header_line = True
            End If

            ' These names must match the parameters declared in the report definition, or
            ' SetParameters throws and the catch shows the message.
            printing_font_size = New ReportParameter("printing_font_size", printing_para.printing_font_size)
            printing_font_style = New ReportParameter("printing_font_style", printing_para.printing_font)
            header_line_parameter = New ReportParameter("header_line", CStr(header_line))

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_size})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_style})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_line_parameter})
            ReportViewer1.ShowProgress = True

            Dim rptDataSource As ReportDataSource
            rptDataSource = New ReportDataSource()
            ' This name must match the dataset name in the report definition for the table to
            ' bind.
            rptDataSource.Name = "dsPassbookAccounts2_PassbookAccounts"
            rptDataSource.Value = myDataSetProcessed.Tables("PassbookAccounts")
            ReportViewer1.LocalReport.DataSources.Add(rptDataSource)
            ' Print layout with percent zoom previews the page as it will come out of the printer.
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            Application.DoEvents()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same sequence as RefreshReport, except that the table holds only spacer rows and
    ''' one title row, and header_line is always False whatever the checkbox says.
    ''' </summary>
    Private Sub RefreshReport_PrintHeader()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Passbook Accounts"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomPassbookAccounts3.rdlc"

            printing_para = GetPrintingParameters("ACCOUNT PASSBOOK")
            page_1_line = printing_para.page_1
            page_2_line = printing_para.page_2
            center_fold = printing_para.center_fold
            starting_line = printing_para.starting_line

            'region Process Data
            ProcessData2_PrintHeader()
            'endregion

            Dim printing_font_size As ReportParameter
            Dim printing_font_style As ReportParameter
            Dim header_line_parameter As ReportParameter

            header_line = False

            printing_font_size = New ReportParameter("printing_font_size", printing_para.printing_font_size)
            printing_font_style = New ReportParameter("printing_font_style", printing_para.printing_font)
            header_line_parameter = New ReportParameter("header_line", CStr(header_line))

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_size})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_style})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_line_parameter})
            ReportViewer1.ShowProgress = True

            Dim rptDataSource As ReportDataSource
            rptDataSource = New ReportDataSource()
            rptDataSource.Name = "dsPassbookAccounts2_PassbookAccounts"
            rptDataSource.Value = myDataSetProcessed.Tables("PassbookAccounts")
            ReportViewer1.LocalReport.DataSources.Add(rptDataSource)
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent
            Application.DoEvents()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' Prints whatever report the viewer currently holds, so a refresh must run first for the
        ' page to contain data.
        Me.ReportViewer1.PrintDialog()
    End Sub
    ''' <summary>
    ''' Each time the form is activated, focus returns to the Refresh button so the keyboard starts
    ''' there.
    ''' </summary>
    Private Sub frmPrintingCustomOR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.ButtonRefresh.Focus()
    End Sub
    ''' <summary>
    ''' Loads the posted, non-cancelled entries of one account register into dsTrandet, ordered by
    ''' document date and then by transaction id. The left joins supply document type and number,
    ''' and a Nothing idaccount_register is sent as an empty string.
    ''' </summary>
    Private Sub FillData()
        Dim myCommand As New MySqlCommand
        Try
            myDataSetProcessed.Tables("PassbookAccounts").Clear()
            ' Dropping dsTrandet's tables makes Fill create a fresh table rather than append rows
            ' to the previous one.
            dsTrandet.Tables.Clear()

            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT td.idtrandet,t.doc_date,dt.doc_type,d.doc_num,td.debit,td.credit,td.check_in " & _
                                    "FROM trandet td " & _
                                    "LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                                    "LEFT JOIN tran t ON td.idtran=t.idtran " & _
                                    "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type " & _
                                    "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                    "WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' " & _
                                    "ORDER BY t.doc_date,t.idtran"
            myCommand.Parameters.AddWithValue("@idaccount_register", If(idaccount_register, ""))

            ' ExecuteNonQuery runs on myConn, which must already be open. The adapter then reuses
            ' the same command to load the rows.
            myCommand.ExecuteNonQuery()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dsTrandet)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myCommand = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds PassbookAccounts so each row is one physical passbook line. It adds starting_line
    ''' top-margin blanks, one blank per line already used, a gap at the center fold, and then the
    ''' entries. printed_line_count tracks the passbook line of the next entry, and total_page_lines
    ''' caps it.
    ''' </summary>
    Private Sub ProcessData2()
        Dim balance_value As Double
        Dim printed_line_count As Integer
        Dim idtrandet_found As Boolean
        Try
            idtrandet_found = False
            balance_value = 0
            printed_line_count = CInt(line_number)
            center_fold_done = False

            Dim total_page_lines As Integer = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            myDataSetProcessed.Tables("PassbookAccounts").Clear()

            With Me.dgvTrandet
                ' An empty grid leaves the table empty, even in header-only mode.
                If .Rows.Count > 0 Then
                    'region Print Header
                    If CheckBoxHeaderOnly.Checked = True Then
                        Dim line_number As String = "LN"
                        Dim doc_date As String = "DATE"
                        Dim doc_type As String = "REF"
                        Dim doc_num As String = "NUMBER"
                        Dim debit As String = "W/DRAWAL"
                        Dim credit As String = "DEPOSIT"
                        Dim interest As String = "INTEREST"
                        Dim balance As String = "BALANCE"
                        Dim check_in As String = "C"
                        Dim teller As String = "TID"

                        With myDataSetProcessed.Tables(0)
                            Dim myRow As DataRow
                            myRow = .NewRow

                            myRow("line_number") = line_number
                            myRow("doc_date") = doc_date
                            myRow("doc_type") = doc_type
                            myRow("doc_num") = doc_num
                            myRow("debit") = debit
                            myRow("credit") = credit
                            myRow("interest") = interest
                            myRow("balance") = balance
                            myRow("check_in") = check_in
                            myRow("teller") = teller

                            .Rows.Add(myRow)
                        End With
                        Exit Sub
                    End If
                    'endregion

                    'region Empty Row Start
                    Dim xx As Integer
                    ' These margin blanks come before the first passbook line and don't count
                    ' toward printed_line_count or the page cap.
                    For xx = 1 To CInt(printing_para.starting_line)
                        With myDataSetProcessed.Tables(0)
                            Dim myRow As DataRow
                            myRow = .NewRow
                            myRow("line_number") = " "
                            .Rows.Add(myRow)
                        End With
                    Next
                    'endregion

                    'region Empty Row on First Page
                    If CDbl(line_number) > 1 Then
                        Dim yy As Integer
                        Dim zz As Integer
                        For yy = 1 To CInt(line_number - 1)
                            If center_fold_done = False Then
                                If yy > CDbl(page_1_line) Then
                                    For zz = 1 To CInt(center_fold)
                                        'region Empty Row 1
                                        With myDataSetProcessed.Tables(0)

                                            Dim myRow As DataRow
                                            myRow = .NewRow
                                            myRow("line_number") = " "
                                            .Rows.Add(myRow)

                                        End With
                                        'endregion
                                    Next
                                    center_fold_done = True
                                End If
                            End If

                            'region Empty Row 1
                            With myDataSetProcessed.Tables(0)
                                Dim myRow As DataRow
                                myRow = .NewRow
                                ' These spacer rows put the space in doc_date instead of
                                ' line_number. Either way the row prints as blank.
                                myRow("doc_date") = " "
                                .Rows.Add(myRow)
                            End With
                            'endregion
                        Next
                    End If
                    'endregion

                    Dim withdraw_amount As Double
                    Dim deposit_amount As Double
                    Dim interest_amount As Double
                    Dim check_mark As String
                    Dim withdraw_amount_string As String
                    Dim deposit_amount_string As String
                    Dim interest_amount_string As String
                    Dim balance_amount_string As String
                    Dim print_line As String

                    Dim doc_date_text As String
                    Dim doc_ref As String
                    Dim doc_ref_no As String
                    Dim teller_name As String

                    Dim ii As Integer
                    ' The cap is checked before each row is built, so the loop ends as soon as the
                    ' next passbook line would pass the last line of page two. Skipped grid rows
                    ' also pass this check but never raise the count.
                    For ii = 0 To .Rows.Count - 1
                        If printed_line_count > total_page_lines Then
                            Exit For
                        End If

                        doc_date_text = Format(.Rows(ii).Cells("doc_date").Value, "MMM-dd-yy")
                        doc_date_text = Format(.Rows(ii).Cells("doc_date").Value, "MM/dd/yy")
                        doc_ref = CStr(.Rows(ii).Cells("doc_type").Value)
                        doc_ref_no = Trim(CStr(.Rows(ii).Cells("doc_num").Value))

                        ' A DBNull in debit, credit, interest or balance makes this conversion
                        ' throw. The catch then ends processing and empties the table.
                        withdraw_amount = Math.Round(.Rows(ii).Cells("debit").Value, 2)
                        deposit_amount = Math.Round(.Rows(ii).Cells("credit").Value, 2)
                        interest_amount = Math.Round(.Rows(ii).Cells("interest").Value, 2)

                        check_mark = ""
                        teller_name = gsUserInitial
                        withdraw_amount_string = ""
                        deposit_amount_string = ""
                        interest_amount_string = ""
                        balance_amount_string = ""
                        print_line = ""

                        ' Any non-null check_in marks the line CHK, whatever the value is.
                        If Not IsDBNull(.Rows(ii).Cells("check_in").Value) Then
                            check_mark = "CHK"
                        End If

                        ' The balance is taken from the grid as given, with no running total
                        ' computed here.
                        balance_value = Math.Round(.Rows(ii).Cells("balance").Value, 2)

                        ' FormatNumber uses two decimals, a leading zero and parentheses for
                        ' negatives: -12.5 shows as (12.50) and 0.5 as 0.50. A zero amount leaves
                        ' the column blank.
                        withdraw_amount_string = IIf(withdraw_amount = 0, "", _
                                                                FormatNumber(withdraw_amount, 2, TriState.True, TriState.True, TriState.UseDefault))

                        ' When interest is nonzero, it fills the deposit column in place of the
                        ' credit amount. For example, credit 0 with interest 3.25 prints 3.25 as
                        ' the deposit.
                        If interest_amount <> 0 Then
                            deposit_amount_string = IIf(interest_amount = 0, "", _
                                                                    FormatNumber(interest_amount, 2, TriState.True, TriState.True, TriState.UseDefault))

                        Else
                            deposit_amount_string = IIf(deposit_amount = 0, "", _
                                                                    FormatNumber(deposit_amount, 2, TriState.True, TriState.True, TriState.UseDefault))
                        End If

                        interest_amount_string = IIf(interest_amount = 0, "", _
                                                                FormatNumber(interest_amount, 2, TriState.True, TriState.True, TriState.UseDefault))
                        balance_amount_string = FormatNumber(balance_value, 2, TriState.True, TriState.True, TriState.UseDefault)

                        print_line = printed_line_count.ToString.PadLeft(2, " ") & " " & _
                               doc_date_text.PadLeft(9, " ") & " " & _
                               doc_ref_no.PadLeft(10, " ") & " " & _
                               withdraw_amount_string.PadLeft(10, " ") & " " & _
                               deposit_amount_string.PadLeft(10, " ") & " " & _
                               interest_amount_string.PadLeft(10, " ") & " " & _
                               balance_amount_string.PadLeft(11, " ") & " " & _
                               check_mark.PadLeft(2, " ") & " " & _
                               teller_name.PadLeft(3, " ")

                        ' Compares the stored string with the cell value through Visual Basic's
                        ' late-bound comparison. Once set, the flag stays True, so every later
                        ' grid row prints too, in grid order.
                        If idtrandet = .Rows(ii).Cells("idtrandet").Value Then
                            idtrandet_found = True
                        End If

                        If idtrandet_found Then
                            'region Empty Row on Second Page
                            If center_fold_done = False Then
                                If printed_line_count > CDbl(page_1_line) Then
                                    Dim aa As Integer
                                    For aa = 1 To CInt(center_fold)
                                        'region Empty Row 1
                                        With myDataSetProcessed.Tables(0)

                                            Dim myRow As DataRow
                                            myRow = .NewRow
                                            myRow("line_number") = " "
                                            .Rows.Add(myRow)

                                        End With
                                        'endregion
                                    Next
                                    center_fold_done = True
                                End If
                                'endregion
                            End If
                            'region Print Row
                            With myDataSetProcessed.Tables(0)

                                Dim myRow As DataRow
                                myRow = .NewRow

                                ' This column holds the passbook line number, which advances only
                                ' for printed entries, not with the grid index.
                                myRow("line_number") = printed_line_count.ToString
                                myRow("doc_date") = doc_date_text
                                myRow("doc_type") = doc_ref
                                myRow("doc_num") = doc_ref_no
                                myRow("debit") = withdraw_amount_string
                                myRow("credit") = deposit_amount_string
                                myRow("balance") = balance_amount_string
                                myRow("check_in") = check_mark
                                myRow("teller") = teller_name

                                .Rows.Add(myRow)

                            End With
                            'endregion

                            printed_line_count = printed_line_count + 1
                        End If
                    Next
                End If
            End With

        Catch ex As Exception
            ' On any failure the table is emptied, so the report shows no partial page.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookAccounts").Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a table of TextBoxHeaderSpace blank rows followed by the title row, without reading
    ''' the grid. A non-numeric text box value makes CInt throw after the clear, so the catch shows
    ''' the message and the table stays empty.
    ''' </summary>
    Private Sub ProcessData2_PrintHeader()
        Dim balance_value As Double
        Dim printed_line_count As Integer
        Dim idtrandet_found As Boolean
        Try
            idtrandet_found = False
            balance_value = 0
            printed_line_count = CInt(line_number)
            center_fold_done = False

            Dim total_page_lines As Integer = CInt(CDbl(page_1_line) + CDbl(page_2_line))

            myDataSetProcessed.Tables("PassbookAccounts").Clear()

            Dim xx As Integer
            ' Each blank row moves the header one line further down the page.
            For xx = 1 To CInt(TextBoxHeaderSpace.Text)
                With myDataSetProcessed.Tables(0)
                    Dim myRow As DataRow
                    myRow = .NewRow
                    myRow("line_number") = " "
                    .Rows.Add(myRow)
                End With

            Next

            'region Print Header
            Dim line_number_header As String = "LN"
            Dim doc_date As String = "DATE"
            Dim doc_type As String = "REF"
            Dim doc_num As String = "NUMBER"
            Dim debit As String = "W/DRAWAL"
            Dim credit As String = "DEPOSIT"
            Dim interest As String = "INTEREST"
            Dim balance As String = "BALANCE"
            Dim check_in As String = "C"
            Dim teller As String = "TID"

            ' The title texts match the header-only row in ProcessData2, so both paths print the
            ' same header.
            With myDataSetProcessed.Tables(0)
                Dim myRow As DataRow
                myRow = .NewRow

                myRow("line_number") = line_number_header
                myRow("doc_date") = doc_date
                myRow("doc_type") = doc_type
                myRow("doc_num") = doc_num
                myRow("debit") = debit
                myRow("credit") = credit
                myRow("interest") = interest
                myRow("balance") = balance
                myRow("check_in") = check_in
                myRow("teller") = teller

                .Rows.Add(myRow)

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints just the header through RefreshReport_PrintHeader, while Refresh builds the entry
    ''' lines.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport_PrintHeader()
    End Sub
End Class
