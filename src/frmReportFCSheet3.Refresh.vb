' Rebuilds the embedded balance-sheet report for the selected projects. It clears the viewer and
' the shared total fields and per-slot arrays, then runs the loaders in a fixed order. Next it
' walks the ten boxes, sending each chosen item to its project's pair of ProcessData procedures
' with the box's column number. Those procedures add rows to myDataSetProcessed.BalanceSheet and
' add into the Total_* fields. Finally the headings and totals go in as report parameters and the
' table is bound to the viewer.
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportFCSheet3

    ''' <summary>
    ''' Builds the consolidated statement of financial condition (sheet 3): loads the projects,
    ''' their balances to the end of the picked month and a year earlier, the undivided profits and
    ''' consolidation titles, then fills one report column per chosen project box (1 to 5 the
    ''' projects, 6 to 10 the other projects) and hands the BalanceSheet table to the viewer.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the form repaint so the wait cursor shows before the long load starts.
            Application.DoEvents()
            ' Reset and Clear drop the previous definition and data source, so a second refresh
            ' does not add a second BalanceSheet source.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Statement of Financial Condition Consolidated Report (Sheet 3)"
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportFCSheet3.rdlc"
            ReportViewer1.LocalReport.EnableExternalImages = True

            ' The ProcessData procedures only add to these totals, so without this reset a second
            ' refresh would add its figures on top of the first run's.
            Total_Equity = 0
            Total_Equity_Last = 0
            Total_Liabilities_Equity = 0
            Total_Liabilities_Equity_Last = 0
            Total_Equity_Other = 0
            Total_Equity_Last_Other = 0
            Total_Liabilities_Equity_Other = 0
            Total_Liabilities_Equity_Last_Other = 0
            ' Ten slots match item indexes 0 to 9 of the project boxes.
            For i As Integer = 0 To 9
                Liabilities_Equity(i) = 0
                Equity(i) = 0
                Equity_Last(i) = 0
                ProjectNetSurplus(i) = 0
                ProjectNetSurplus_Last(i) = 0
            Next

            ' Every loader runs before the column loop, because the ProcessData procedures read
            ' what is prepared here, such as dsProjectN, dtUndividedProfits and ProjectNetSurplus.
            Fill_Project()
            Get_Project_Values()
            FillData()
            FillData_LastYear()
            Fill_Undivided_Profits()
            Fill_Consolidated()
            ProcessData_Title()

            ' Each chosen box gives one column: the box's item picks the project slot, its place the column.
            Dim combos() As ComboBox = {ComboBoxProject1, ComboBoxProject2, ComboBoxProject3, ComboBoxProject4, ComboBoxProject5, ComboBoxOtherProject1, ComboBoxOtherProject2, ComboBoxOtherProject3, ComboBoxOtherProject4, ComboBoxOtherProject5}
            For column As Integer = 1 To 10
                Dim idx As Integer = combos(column - 1).SelectedIndex
                ' An empty box has SelectedIndex -1, so its column is skipped and gets no rows or
                ' totals.
                If idx < 0 OrElse idx > 9 Then Continue For
                Fill_Consolidated_Detail(project_id_array(idx))
                ' For example, item 0 in ComboBoxOtherProject2 calls ProcessData_Project1(7), and
                ' column 7 feeds the *_Other totals. If the same item is picked in two boxes, its
                ' rows and totals are added twice.
                Select Case idx
                    Case 0
                        ProcessData_Project1(column)
                        ProcessData_Project1_Last(column)
                    Case 1
                        ProcessData_Project2(column)
                        ProcessData_Project2_Last(column)
                    Case 2
                        ProcessData_Project3(column)
                        ProcessData_Project3_Last(column)
                    Case 3
                        ProcessData_Project4(column)
                        ProcessData_Project4_Last(column)
                    Case 4
                        ProcessData_Project5(column)
                        ProcessData_Project5_Last(column)
                    Case 5
                        ProcessData_Project6(column)
                        ProcessData_Project6_Last(column)
                    Case 6
                        ProcessData_Project7(column)
                        ProcessData_Project7_Last(column)
                    Case 7
                        ProcessData_Project8(column)
                        ProcessData_Project8_Last(column)
                    Case 8
                        ProcessData_Project9(column)
                        ProcessData_Project9_Last(column)
                    Case 9
                        ProcessData_Project10(column)
                        ProcessData_Project10_Last(column)
                End Select
            Next

            Dim parameters As New List(Of ReportParameter)
            parameters.Add(New ReportParameter("CompanyName", gsCompanyName & ""))
            ' The two date formats give a long date for the heading and month-year labels for the
            ' current and prior-year columns.
            parameters.Add(New ReportParameter("Doc_Date", Format(EndMonthDate_Report, "MMMM dd, yyyy")))
            parameters.Add(New ReportParameter("project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy")))
            parameters.Add(New ReportParameter("project_last_year_date", Format(EndMonthDate_Report.AddYears(-1), "MMM-yyyy")))
            For column As Integer = 1 To 10
                ' Sets project_name1 to project_name10 from each box's text. Appending "" turns a
                ' Nothing value into an empty string.
                parameters.Add(New ReportParameter("project_name" & column.ToString, combos(column - 1).Text & ""))
            Next
            ' Totals go in as strings from ToString, so the report receives them in the current
            ' culture's number format.
            parameters.Add(New ReportParameter("total_equity", Total_Equity.ToString))
            parameters.Add(New ReportParameter("total_equity_last", Total_Equity_Last.ToString))
            parameters.Add(New ReportParameter("total_liabilities_equity", Total_Liabilities_Equity.ToString))
            parameters.Add(New ReportParameter("total_liabilities_equity_last", Total_Liabilities_Equity_Last.ToString))
            parameters.Add(New ReportParameter("total_equity_other", Total_Equity_Other.ToString))
            parameters.Add(New ReportParameter("total_equity_last_other", Total_Equity_Last_Other.ToString))
            parameters.Add(New ReportParameter("total_liabilities_equity_other", Total_Liabilities_Equity_Other.ToString))
            parameters.Add(New ReportParameter("total_liabilities_equity_last_other", Total_Liabilities_Equity_Last_Other.ToString))
            ReportViewer1.LocalReport.SetParameters(parameters)
            ' The data source name has to match the dataset name used inside the rdlc, or the
            ' report has no rows to bind.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsBalanceSheetConsolidated_BalanceSheet", myDataSetProcessed.Tables("BalanceSheet")))
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Any failure in a loader or a ProcessData procedure ends up here, so the message is
            ' shown and the viewer is not refreshed.
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
