' Builds a one-day cash disbursement journal report for the current project and shows it in a
' ReportViewer. FillData first calls GetColHeadings to load up to four configured account columns
' into form fields. It then fills raw DataSets with the day's posted transactions, their detail
' lines, the project's accounts and all issued checks, and calls ProcessData. ProcessData reshapes
' each transaction into journal rows: amounts on configured accounts go into columns 1 to 4, any
' other line is listed as a sundry entry, and the sundry entries are totalled per account into a
' summary table. FillData then binds both processed tables and the column settings to the embedded
' report.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Public Class frmReportCashDisbursementJournal
    ''' <summary>
    ''' One adapter serves all four queries in FillData; its SelectCommand is replaced before each
    ''' Fill.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Raw query results kept between runs. Fill appends to an existing table, so FillData clears
    ''' each of these before refilling. dsTrandet is filtered per transaction in ProcessData, and
    ''' dsCheck_Out holds every check and is filtered in memory.
    ''' </summary>
    Dim dsTrandet As New DataSet
    Dim dsTran As New DataSet
    Dim dsSummary As New DataSet
    Dim dsCheck_Out As New DataSet
    ''' <summary>
    ''' Typed dataset whose CashDisbursement and Summary tables are what the report is bound to;
    ''' ProcessData writes into them and FillData empties them at the start of each run.
    ''' </summary>
    Dim myDataSetProcessed As New dsCashDisbursementJournal
    ''' <summary>
    ''' Id of the cash disbursement document type, looked up in FillData and used to filter both
    ''' transaction queries.
    ''' </summary>
    Dim DocType_ID As String = ""
    ''' <summary>
    ''' Column settings stay in these fields between runs. Each run clears them before loading, so
    ''' columns not configured in a later run stay empty.
    ''' </summary>
    Dim Col1_Heading As String
    Dim Col2_Heading As String
    Dim Col3_Heading As String
    Dim Col4_Heading As String
    ''' <summary>
    ''' Account ids matched against each detail line's idgl4 in ProcessData to decide which column
    ''' receives its amount.
    ''' </summary>
    Dim Col1_idgl4 As String
    Dim Col2_idgl4 As String
    Dim Col3_idgl4 As String
    Dim Col4_idgl4 As String
    ''' <summary>
    ''' Per-column flag read from column_interface.debit. ProcessData converts it to Boolean, taking
    ''' the line's debit amount when true and its credit amount otherwise; it is also passed to the
    ''' report unchanged.
    ''' </summary>
    Dim Col1_Debit As String
    Dim Col2_Debit As String
    Dim Col3_Debit As String
    Dim Col4_Debit As String
    ''' <summary>
    ''' Account codes shown by the report for each column, taken from GetGLCodeName.
    ''' </summary>
    Dim Col1_Code As String
    Dim Col2_Code As String
    Dim Col3_Code As String
    Dim Col4_Code As String

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the whole report for the date in DateTimePickerDocDate: loads column settings,
    ''' refreshes the four raw DataSets, reshapes them through ProcessData and then rebinds the
    ''' report. Any error is shown in a message box and stops the run. The Finally block restores
    ''' the status label and cursor on every exit, including the early Exit Sub.
    ''' </summary>
    Private Sub FillData()
        Dim mycmd As New MySqlCommand
        Dim doc_date As String

        ' The date is sent as a yyyy-MM-dd string, the form MySQL accepts for date values, rather
        ' than in the local display format.
        doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")

        Try
            lblStatus.Text = "Processing report..."
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the label and wait cursor repaint before the queries block the UI
            ' thread.
            Application.DoEvents()
            ' Without at least one column_interface row for this journal type there is nothing to
            ' place in columns 1 to 4, so the run stops here; Exit Sub inside Try still runs the
            ' Finally block.
            If Not GetColHeadings("1") Then
                MsgBox("Please Set the Columns first.")
                Exit Sub
            End If
            ' Cleared because Fill adds rows to an existing table, which would otherwise mix in
            ' the previous run's data.
            dsTran.Tables.Clear()
            dsTrandet.Tables.Clear()
            dsSummary.Tables.Clear()
            dsCheck_Out.Tables.Clear()
            myDataSetProcessed.Tables("CashDisbursement").Clear()
            myDataSetProcessed.Tables("Summary").Clear()
            DocType_ID = GetDocTypeID("CASH DISBURSEMENT")

            mycmd.Connection = myConn

            ' Posted transactions of the chosen date, doc type and project, ordered by document
            ' number, which sets the order of the journal. cancelled is read so ProcessData can
            ' print a placeholder row for voided documents.
            mycmd.CommandText = "SELECT d.doc_num, t.idtran, t.cancelled " & _
            "FROM tran t LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "WHERE (t.doc_date=@doc_date AND t.iddoc_type=@iddoc_type" & _
            " AND t.idproject=@idproject" & _
            " AND t.posted='1')" & _
            " ORDER BY d.doc_num"
            ' Parameters are cleared before each query because mycmd is reused and earlier values
            ' would otherwise stay attached.
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@doc_date", doc_date)
            mycmd.Parameters.AddWithValue("@iddoc_type", DocType_ID)
            mycmd.Parameters.AddWithValue("@idproject", ProjectID)
            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(dsTran, "tran")

            ' Detail lines of every transaction of that date and doc type, ordered by idtrandet so
            ' ProcessData sees each transaction's lines in entry order. That order decides which
            ' row gets a check number and which sundry line is merged into the first row. gl4_name
            ' falls back to the full name when short_name is null.
            mycmd.CommandText = "SELECT d.doc_num, c.client_code, c.account_name, g.gl4_code,IF(isnull(short_name),g.gl4_name,g.short_name) as gl4_name, td.debit, td.credit, td.idgl4, td.idtran, td.idclient, dt.doc_type, d.doc_num as sundry " & _
            "FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran " & _
            "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type " & _
            "LEFT JOIN client c ON td.idclient=c.idclient " & _
            "LEFT JOIN gl4 g ON td.idgl4=g.idgl4 " & _
            "WHERE t.doc_date=@doc_date" & _
            " AND t.iddoc_type=@iddoc_type" & _
            " ORDER BY td.idtrandet"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@doc_date", doc_date)
            mycmd.Parameters.AddWithValue("@iddoc_type", DocType_ID)

            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(dsTrandet, "CashDisbursement")

            ' The project's chart of accounts, ordered by gl4_code. It fixes the order and names
            ' of the summary rows, and only these accounts can appear in the summary.
            mycmd.CommandText = "SELECT gl4_code, IF(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject ORDER BY gl4_code"
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@idproject", ProjectID)
            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(dsSummary, "Summary")


            ' Every check_out row with its check number, not limited to this date. ProcessData
            ' picks out each transaction's checks and takes them in idcheck_num order.
            mycmd.CommandText = "SELECT c.idtran, cn.check_num FROM check_out c LEFT JOIN check_num cn ON c.idcheck_num=cn.idcheck_num ORDER BY cn.idcheck_num"
            mycmd.Parameters.Clear()
            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(dsCheck_Out, "Check_Out")

            ' ProcessData must run after all four fills, because it reads each raw table by name
            ' or index.
            Call ProcessData()
            ' Reset discards the previous report definition and parameters so the embedded
            ' resource and new parameters set below take effect.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportCashDisbursementJournal.rdlc"
            ReportViewer1.LocalReport.DisplayName = "Cash Disbursement Journal"

            ' Each parameter name must match a parameter declared in the embedded RDLC. The date
            ' string is parsed back and shown in MMM-dd-yyyy form.
            Dim p_CompanyName As New ReportParameter("CompanyName", gsProjectName)
            Dim p_DocDate As New ReportParameter("Doc_Date", Format(CDate(doc_date), "MMM-dd-yyyy"))

            ' Headings and codes may be Nothing for columns beyond those configured, since
            ' GetColHeadings clears all four before loading.
            Dim p_Col1_Heading As New ReportParameter("Col1_Heading", Col1_Heading)
            Dim p_Col2_Heading As New ReportParameter("Col2_Heading", Col2_Heading)
            Dim p_Col3_Heading As New ReportParameter("Col3_Heading", Col3_Heading)
            Dim p_Col4_Heading As New ReportParameter("Col4_Heading", Col4_Heading)

            Dim p_Col1_Debit As New ReportParameter("Col1_Debit", Col1_Debit)
            Dim p_Col2_Debit As New ReportParameter("Col2_Debit", Col2_Debit)
            Dim p_Col3_Debit As New ReportParameter("Col3_Debit", Col3_Debit)
            Dim p_Col4_Debit As New ReportParameter("Col4_Debit", Col4_Debit)

            Dim p_Col1_Code As New ReportParameter("Col1_Code", Col1_Code)
            Dim p_Col2_Code As New ReportParameter("Col2_Code", Col2_Code)
            Dim p_Col3_Code As New ReportParameter("Col3_Code", Col3_Code)
            Dim p_Col4_Code As New ReportParameter("Col4_Code", Col4_Code)

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_CompanyName})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_DocDate})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col1_Heading})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col2_Heading})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col3_Heading})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col4_Heading})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col1_Debit})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col2_Debit})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col3_Debit})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col4_Debit})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col1_Code})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col2_Code})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col3_Code})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {p_Col4_Code})

            Dim rdsCashDisbursementJournal As New ReportDataSource
            ' The data source names follow the DataSet_Table form the RDLC uses, so they must
            ' match the report's dataset names exactly.
            rdsCashDisbursementJournal.Name = "dsCashDisbursementJournal_CashDisbursement"
            rdsCashDisbursementJournal.Value = myDataSetProcessed.Tables("CashDisbursement")
            ReportViewer1.LocalReport.DataSources.Add(rdsCashDisbursementJournal)

            Dim rdsSummary As New ReportDataSource
            rdsSummary.Name = "dsCashDisbursementJournal_Summary"
            rdsSummary.Value = myDataSetProcessed.Tables("Summary")
            ReportViewer1.LocalReport.DataSources.Add(rdsSummary)


            Me.ReportViewer1.RefreshReport()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready"
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        Call FillData()
    End Sub

    ''' <summary>
    ''' Turns the raw tables into journal rows. Each transaction is first assembled in the scratch
    ''' table dtData. There, amounts on configured accounts fill col1 to col4 and any other line
    ''' becomes a sundry row carrying its account, debit and credit. Check numbers are then attached
    ''' and the rows copied into myDataSetProcessed.CashDisbursement. Sundry lines are also
    ''' collected in dtSum and totalled per account into myDataSetProcessed.Summary at the end.
    ''' </summary>
    Private Sub ProcessData()
        Dim dtTran, dtCheck_Out As DataTable
        Dim dtData As dsCashDisbursementJournal.CashDisbursementDataTable
        Dim dtSum As dsCashDisbursementJournal.SummaryDataTable
        Dim drNewRow, drNewTrandet, dr As DataRow
        Dim drArr() As DataRow
        Dim doc_num, client_code, short_name, account_name, idtran, idclient, doc_type As String
        Dim sql, check_num As String
        Dim tmp1_colHead, tmp2_colHead, tmp3_colHead, tmp4_colHead As String
        Dim AllEmpty, newClientCode, clientFound As Boolean
        Dim debit_Col1_Amt, debit_Col2_Amt, debit_Col3_Amt, debit_Col4_Amt, credit_Col1_Amt, credit_Col2_Amt, credit_Col3_Amt, credit_Col4_Amt As Double
        Dim gl_Name As String
        Dim transno, sundryno As String

        Dim idcheck_num As String

        Dim showRow As Boolean
        Dim i, j, row, arrCount, detCount, tag As Integer
        Dim debitamt, colAmt As Double
        Dim iGLName, description As String
        Try
            dtTran = New DataTable
            dtSum = New dsCashDisbursementJournal.SummaryDataTable
            dtData = New dsCashDisbursementJournal.CashDisbursementDataTable

            dtTran = dsTran.Tables("tran")
            ' With no posted transactions for the day nothing is added, and the report shows the
            ' empty tables FillData cleared.
            If dtTran.Rows.Count > 0 Then
                doc_num = "" : transno = "" : client_code = "" : short_name = ""
                debit_Col1_Amt = 0 : debit_Col2_Amt = 0 : debit_Col3_Amt = 0 : debit_Col4_Amt = 0
                iGLName = "" : gl_Name = ""
                debitamt = 0 : colAmt = 0
                showRow = False
                For i = 0 To dtTran.Rows.Count - 1
                    idtran = dtTran.Rows(i)("idtran")
                    doc_num = dtTran.Rows(i)("doc_num")


                    ' newClientCode marks that no sundry line of this transaction has been placed
                    ' yet; the first one may be merged into row 0 instead of getting its own row.
                    newClientCode = True

                    ' A cancelled transaction yields a single placeholder row with only its
                    ' document number and goes straight to the output. Its lines, checks and
                    ' amounts never reach the columns or the summary.
                    If dtTran.Rows(i)("cancelled") Then
                        drNewTrandet = myDataSetProcessed.CashDisbursement.NewRow
                        drNewTrandet("doc_num") = doc_num
                        drNewTrandet("client_code") = System.DBNull.Value
                        drNewTrandet("account_name") = "-----CANCELLED-----"
                        drNewTrandet("gl4_code") = System.DBNull.Value
                        drNewTrandet("gl4_name") = System.DBNull.Value
                        drNewTrandet("debit") = System.DBNull.Value
                        drNewTrandet("credit") = System.DBNull.Value
                        myDataSetProcessed.CashDisbursement.Rows.Add(drNewTrandet)
                        Continue For
                    End If

                    ' The detail lines of this transaction, in the order of the detail query.
                    drArr = dsTrandet.Tables(0).Select("idtran='" & idtran & "'")

                    ' dtData is reused as a per-transaction buffer, so it is emptied before each
                    ' transaction.
                    dtData.Rows.Clear()
                    If drArr.Count > 0 Then
                        For arrCount = 0 To drArr.Count - 1
                            ' Amounts are reset for every detail line, so each line contributes
                            ' only its own amount and the += acts as a plain assignment.
                            debit_Col1_Amt = 0 : debit_Col2_Amt = 0 : debit_Col3_Amt = 0 : debit_Col4_Amt = 0
                            debitamt = 0 : colAmt = 0
                            showRow = False

                            ' Select Case takes the first column whose account matches, so if two
                            ' columns share an account only the lower-numbered one is filled. An
                            ' account in no column, or a configured one whose chosen side is zero,
                            ' becomes a sundry row through showRow. For example, with column 1 set
                            ' to debit, a line debiting 500 fills col1. A line crediting 500 to
                            ' the same account has debit 0 and is listed as sundry.
                            Select Case drArr(arrCount)("idgl4")
                                Case Col1_idgl4
                                    If Col1_Debit Then
                                        If Not drArr(arrCount)("debit") = 0 Then
                                            debit_Col1_Amt += drArr(arrCount)("debit")
                                        Else
                                            showRow = True
                                        End If
                                    Else
                                        If Not drArr(arrCount)("credit") = 0 Then
                                            debit_Col1_Amt += drArr(arrCount)("credit")
                                        Else
                                            showRow = True
                                        End If
                                    End If
                                Case Col2_idgl4
                                    If Col2_Debit Then
                                        If Not drArr(arrCount)("debit") = 0 Then
                                            debit_Col2_Amt += drArr(arrCount)("debit")
                                        Else
                                            showRow = True
                                        End If
                                    Else
                                        If Not drArr(arrCount)("credit") = 0 Then
                                            debit_Col2_Amt += drArr(arrCount)("credit")
                                        Else
                                            showRow = True
                                        End If
                                    End If
                                Case Col3_idgl4
                                    If Col3_Debit Then
                                        If Not drArr(arrCount)("debit") = 0 Then
                                            debit_Col3_Amt += drArr(arrCount)("debit")
                                        Else
                                            showRow = True
                                        End If
                                    Else
                                        If Not drArr(arrCount)("credit") = 0 Then
                                            debit_Col3_Amt += drArr(arrCount)("credit")
                                        Else
                                            showRow = True
                                        End If
                                    End If
                                Case Col4_idgl4
                                    If Col4_Debit Then
                                        If Not drArr(arrCount)("debit") = 0 Then
                                            debit_Col4_Amt += drArr(arrCount)("debit")
                                        Else
                                            showRow = True
                                        End If
                                    Else
                                        If Not drArr(arrCount)("credit") = 0 Then
                                            debit_Col4_Amt += drArr(arrCount)("credit")
                                        Else
                                            showRow = True
                                        End If
                                    End If
                                Case Else
                                    showRow = True
                            End Select

                            ' Sundry line: besides its journal row it is copied to dtSum, which
                            ' feeds the per-account summary.
                            If showRow Then
                                ' The first sundry line of a transaction that already has a row is
                                ' written onto row 0, so one column amount and its offsetting
                                ' entry print on one line. Later sundry lines get rows of their
                                ' own.
                                If newClientCode And dtData.Rows.Count > 0 Then
                                    dtData.Rows(0)("gl4_code") = drArr(arrCount)("gl4_code")
                                    dtData.Rows(0)("gl4_name") = drArr(arrCount)("gl4_name")
                                    dtData.Rows(0)("debit") = drArr(arrCount)("debit")
                                    dtData.Rows(0)("credit") = drArr(arrCount)("credit")
                                Else
                                    drNewTrandet = dtData.NewRow
                                    drNewTrandet("doc_num") = doc_num
                                    drNewTrandet("client_code") = drArr(arrCount)("client_code")
                                    drNewTrandet("account_name") = drArr(arrCount)("account_name")
                                    drNewTrandet("gl4_code") = drArr(arrCount)("gl4_code")
                                    drNewTrandet("gl4_name") = drArr(arrCount)("gl4_name")
                                    drNewTrandet("debit") = drArr(arrCount)("debit")
                                    drNewTrandet("credit") = drArr(arrCount)("credit")
                                    dtData.Rows.Add(drNewTrandet)
                                End If

                                dr = dtSum.NewRow
                                dr("gl4_code") = drArr(arrCount)("gl4_code")
                                dr("gl4_name") = drArr(arrCount)("gl4_name")
                                dr("debit") = drArr(arrCount)("debit")
                                dr("credit") = drArr(arrCount)("credit")
                                dtSum.Rows.Add(dr)

                                newClientCode = False
                            Else
                                ' Appending an empty string turns a DBNull client code into an
                                ' empty string.
                                client_code = drArr(arrCount)("client_code") & ""

                                If client_code <> "" Then
                                    clientFound = False     'iba na client
                                    ' After Exit For, row keeps the index of the matching row,
                                    ' which the steps below write into; if no row matches, control
                                    ' falls through to AddNewRow.
                                    For row = 0 To dtData.Rows.Count - 1
                                        tmp1_colHead = dtData.Rows(row)("client_code") & ""
                                        If tmp1_colHead = client_code Then
                                            clientFound = True   'yung lalabas na row iisa lang ang client code
                                            Exit For
                                        End If
                                    Next
                                    If clientFound Then
                                        ' A cell counts as free when it is empty or "0", because
                                        ' AddNewRow writes 0 into every column the line did not
                                        ' use. Example: client A debits 500 to column 1, creating
                                        ' a row with col1 = 500 and col2 = 0. A later line of
                                        ' client A with 200 for column 2 finds "0" there and fills
                                        ' it, while a second column 1 amount would go to a new
                                        ' row.
                                        If debit_Col1_Amt <> 0 Then
                                            tmp1_colHead = dtData.Rows(row)("col1") & ""
                                            If tmp1_colHead = "0" Or tmp1_colHead = "" Then
                                                dtData.Rows(row)("col1") = debit_Col1_Amt
                                            Else
                                                GoTo AddNewRow
                                            End If
                                        End If

                                        If debit_Col2_Amt <> 0 Then
                                            tmp2_colHead = dtData.Rows(row)("col2") & ""
                                            If tmp2_colHead = "0" Or tmp2_colHead = "" Then
                                                dtData.Rows(row)("col2") = debit_Col2_Amt
                                            Else
                                                GoTo AddNewRow
                                            End If
                                        End If

                                        If debit_Col3_Amt <> 0 Then
                                            tmp3_colHead = dtData.Rows(row)("col3") & ""
                                            If tmp3_colHead = "0" Or tmp3_colHead = "" Then
                                                dtData.Rows(row)("col3") = debit_Col3_Amt
                                            Else
                                                GoTo AddNewRow
                                            End If
                                        End If

                                        If debit_Col4_Amt <> 0 Then
                                            tmp4_colHead = dtData.Rows(row)("col4") & ""
                                            If tmp4_colHead = "0" Or tmp4_colHead = "" Then
                                                dtData.Rows(row)("col4") = debit_Col4_Amt
                                            Else
                                                GoTo AddNewRow
                                            End If
                                        End If

                                        ' The amount was placed on the existing client row, so no
                                        ' new row is added.
                                        Continue For
                                    End If
                                Else
                                    ' With no client code the amount goes onto row 0. When no row
                                    ' exists yet for this transaction, a new row is started.
                                    If dtData.Rows.Count = 0 Then GoTo AddNewRow
                                    If debit_Col1_Amt <> 0 Then
                                        tmp1_colHead = dtData.Rows(0)("col1") & ""
                                        If tmp1_colHead = "0" Or tmp1_colHead = "" Then
                                            dtData.Rows(0)("col1") = debit_Col1_Amt
                                        Else
                                            GoTo AddNewRow
                                        End If
                                    End If

                                    If debit_Col2_Amt <> 0 Then
                                        tmp2_colHead = dtData.Rows(0)("col2") & ""
                                        If tmp2_colHead = "0" Or tmp2_colHead = "" Then
                                            dtData.Rows(0)("col2") = debit_Col2_Amt
                                        Else
                                            GoTo AddNewRow
                                        End If
                                    End If

                                    If debit_Col3_Amt <> 0 Then
                                        tmp3_colHead = dtData.Rows(0)("col3") & ""
                                        If tmp3_colHead = "0" Or tmp3_colHead = "" Then
                                            dtData.Rows(0)("col3") = debit_Col3_Amt
                                        Else
                                            GoTo AddNewRow
                                        End If
                                    End If

                                    If debit_Col4_Amt <> 0 Then
                                        tmp4_colHead = dtData.Rows(0)("col4") & ""
                                        If tmp4_colHead = "0" Or tmp4_colHead = "" Then
                                            dtData.Rows(0)("col4") = debit_Col4_Amt
                                        Else
                                            GoTo AddNewRow
                                        End If
                                    End If

                                    ' The amount was placed on row 0, so AddNewRow is skipped.
                                    Continue For
                                End If
' Reached when the client has no row yet, when the target cell is already taken, or when a line
' without a client code arrives before any row exists. The new row holds only this line's amount;
' the other three columns are set to 0.
AddNewRow:
                                drNewTrandet = dtData.NewRow
                                drNewTrandet("doc_num") = doc_num
                                drNewTrandet("client_code") = drArr(arrCount)("client_code")
                                drNewTrandet("account_name") = drArr(arrCount)("account_name")
                                drNewTrandet("col1") = debit_Col1_Amt
                                drNewTrandet("col2") = debit_Col2_Amt
                                drNewTrandet("col3") = debit_Col3_Amt
                                drNewTrandet("col4") = debit_Col4_Amt
                                dtData.Rows.Add(drNewTrandet)

                            End If
                        Next
                    End If

                    ' Checks of this transaction are attached after its lines. The first fills row
                    ' 0's check_number, and each further one gets its own row with only doc_num
                    ' and the check number. This reads row 0, so it expects the transaction to
                    ' have produced at least one row above.
                    dtCheck_Out = dsCheck_Out.Tables(0)
                    If dtCheck_Out.Rows.Count > 0 Then
                        drArr = dtCheck_Out.Select("idtran='" & idtran & "'")
                        If drArr.Count > 0 Then
                            For arrCount = 0 To drArr.Count - 1
                                check_num = drArr(arrCount)("check_num")
                                With dtData
                                    If .Rows(0)("check_number") & "" = "" Then
                                        .Rows(0)("check_number") = check_num
                                    Else
                                        drNewRow = dtData.NewRow
                                        drNewRow("doc_num") = doc_num
                                        drNewRow("check_number") = check_num
                                        dtData.Rows.Add(drNewRow)
                                    End If
                                End With
                            Next
                        End If
                    End If
                    dtCheck_Out = Nothing

                    ' Copies the assembled rows into the output table in their dtData order,
                    ' stamping each with this transaction's document number.
                    With dtData
                        For row = 0 To .Rows.Count - 1
                            drNewTrandet = myDataSetProcessed.CashDisbursement.NewRow
                            drNewTrandet("doc_num") = doc_num
                            drNewTrandet("check_number") = .Rows(row)("check_number")
                            drNewTrandet("client_code") = .Rows(row)("client_code")
                            drNewTrandet("account_name") = .Rows(row)("account_name")
                            drNewTrandet("col1") = .Rows(row)("col1")
                            drNewTrandet("col2") = .Rows(row)("col2")
                            drNewTrandet("col3") = .Rows(row)("col3")
                            drNewTrandet("col4") = .Rows(row)("col4")
                            drNewTrandet("gl4_code") = .Rows(row)("gl4_code")
                            drNewTrandet("gl4_name") = .Rows(row)("gl4_name")
                            drNewTrandet("debit") = .Rows(row)("debit")
                            drNewTrandet("credit") = .Rows(row)("credit")
                            myDataSetProcessed.CashDisbursement.Rows.Add(drNewTrandet)
                        Next
                    End With
                Next

                ' The summary totals only the sundry lines gathered in dtSum, one row per account
                ' of the project's chart in gl4_code order. Accounts whose debit and credit totals
                ' are both zero are left out.
                With dsSummary.Tables("Summary")
                    arrCount = .Rows.Count
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            credit_Col1_Amt = 0 : debit_Col1_Amt = 0
                            gl_Name = .Rows(i)("gl4_code")
                            With dtSum
                                detCount = dtSum.Rows.Count
                                For j = 0 To .Rows.Count - 1
                                    ' gl_Name holds an account code here, not a name.
                                    If .Rows(j)("gl4_code") = gl_Name Then
                                        ' Each amount is rounded to two decimals before it is
                                        ' added, so 100.004 and 50.004 total 150.00. The variable
                                        ' names are swapped relative to their use: credit_Col1_Amt
                                        ' collects debits and is written to the debit column, and
                                        ' debit_Col1_Amt collects credits and is written to
                                        ' credit.
                                        credit_Col1_Amt += Math.Round(.Rows(j)("debit"), 2)
                                        debit_Col1_Amt += Math.Round(.Rows(j)("credit"), 2)
                                    End If
                                Next
                            End With
                            If Not debit_Col1_Amt = 0 Or Not credit_Col1_Amt = 0 Then
                                dr = myDataSetProcessed.Summary.NewRow
                                dr("gl4_code") = dsSummary.Tables("Summary").Rows(i)("gl4_code")
                                dr("gl4_name") = dsSummary.Tables("Summary").Rows(i)("gl4_name")
                                dr("debit") = credit_Col1_Amt
                                dr("credit") = debit_Col1_Amt
                                myDataSetProcessed.Summary.Rows.Add(dr)
                            End If
                        Next
                    End If
                End With
            End If
        Catch ex As Exception
            ' The error is passed on to FillData, which shows the message and does not render
            ' the report.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets a fixed initial date on the picker; the report is built only when ButtonRefresh is
    ''' clicked.
    ''' </summary>
    Private Sub frmReport1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePickerDocDate.Value = CDate("2011-01-25")
    End Sub

    ''' <summary>
    ''' Loads the column layout for the given journal type from column_interface. Rows are taken in
    ''' idcolumn_interface order and the first four become columns 1 to 4, each with its account id,
    ''' debit flag, and the code and name returned by GetGLCodeName; rows past the fourth are
    ''' ignored. Returns True only when at least one row exists, and with no rows the fields keep
    ''' their previous values. Any error is shown in a message box and the result stays False, so
    ''' FillData then also asks for the columns to be set.
    ''' </summary>
    Private Function GetColHeadings(report_type_id As String) As Boolean
        Dim mycmd As New MySqlCommand
        Dim ds As New DataSet
        Dim myadap As New MySqlDataAdapter
        Dim i As Integer
        Dim dt As DataTable
        Dim GLinfo As GL_INFO
        GetColHeadings = False

        Try
            mycmd.Connection = myConn
            mycmd.CommandText = "SELECT idgl4,debit FROM column_interface WHERE idjournal_type=@idjournal_type ORDER BY idcolumn_interface"
            mycmd.Parameters.AddWithValue("@idjournal_type", report_type_id)
            myadap.SelectCommand = mycmd
            myadap.Fill(ds, "column_interface")

            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                Col1_idgl4 = Nothing : Col2_idgl4 = Nothing : Col3_idgl4 = Nothing : Col4_idgl4 = Nothing
                Col1_Heading = Nothing : Col2_Heading = Nothing : Col3_Heading = Nothing : Col4_Heading = Nothing
                Col1_Code = Nothing : Col2_Code = Nothing : Col3_Code = Nothing : Col4_Code = Nothing
                Col1_Debit = Nothing : Col2_Debit = Nothing : Col3_Debit = Nothing : Col4_Debit = Nothing
                For i = 0 To dt.Rows.Count - 1
                    Select Case i
                        Case 0
                            Col1_idgl4 = dt.Rows(i)("idgl4")
                            GLinfo = New GL_INFO
                            GLinfo = GetGLCodeName(Col1_idgl4)
                            Col1_Heading = GLinfo.gl4_name
                            Col1_Code = GLinfo.gl4_code
                            Col1_Debit = dt.Rows(i)("debit")
                        Case 1
                            Col2_idgl4 = dt.Rows(i)("idgl4")
                            GLinfo = New GL_INFO
                            GLinfo = GetGLCodeName(Col2_idgl4)
                            Col2_Heading = GLinfo.gl4_name
                            Col2_Code = GLinfo.gl4_code
                            Col2_Debit = dt.Rows(i)("debit")
                        Case 2
                            Col3_idgl4 = dt.Rows(i)("idgl4")
                            GLinfo = New GL_INFO
                            GLinfo = GetGLCodeName(Col3_idgl4)
                            Col3_Heading = GLinfo.gl4_name
                            Col3_Code = GLinfo.gl4_code
                            Col3_Debit = dt.Rows(i)("debit")
                        Case 3
                            Col4_idgl4 = dt.Rows(i)("idgl4")
                            GLinfo = New GL_INFO
                            GLinfo = GetGLCodeName(Col4_idgl4)
                            Col4_Heading = GLinfo.gl4_name
                            Col4_Code = GLinfo.gl4_code
                            Col4_Debit = dt.Rows(i)("debit")
                    End Select
                Next
                GetColHeadings = True
            End If
            dt = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command, adapter and dataset are local, so they are disposed here whether the
            ' query succeeds or fails.
            mycmd.Dispose()
            myadap.Dispose()
            ds.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the check number of the first check_out row for a transaction from the last loaded
    ''' dsCheck_Out, or an empty string if it has none. Given the query's order, that first row is
    ''' the one with the lowest idcheck_num. It needs FillData to have filled dsCheck_Out; otherwise
    ''' the resulting error is shown in a message box and the empty string is returned.
    ''' </summary>
    Private Function GetCheckNum(ByVal idtran As String) As String
        GetCheckNum = ""
        Dim dt As DataTable
        Dim drArr() As DataRow
        Try
            dt = dsCheck_Out.Tables(0)
            If dt.Rows.Count > 0 Then
                drArr = dt.Select("idtran='" & idtran & "'")
                If drArr.Count > 0 Then
                    GetCheckNum = drArr(0)("check_num")
                End If
            End If
            dt = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Class
