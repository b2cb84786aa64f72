' Rebuilds sheet 2 of the consolidated income and expense report in ReportViewer1 from an embedded
' rdlc, the form's fill routines and up to ten project combo boxes. RefreshReport resets the
' viewer and zeroes the shared per-project arrays and totals. It then runs the fill and processing
' routines, and only after that turns their results, company details, printing settings,
' signatories and column headings into report parameters. Each filled box loads its project's
' detail and runs that project's current-year and last-year routines for its column, and every
' per-column amount is later read at the box's selected position. The BalanceSheet table of
' myDataSetProcessed is bound as the data source just before the render, and any exception ends
' the refresh with a message box.
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportIncomeSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments. Its inputs are form controls (the date picker, the GRF percentage
    ''' spinner and the ten project boxes) and form-level arrays, totals and globals. The work runs
    ''' in three stages that must keep this order: reset the viewer and the shared figures, compute
    ''' every figure, then pass figures and labels to the report as text parameters, bind the data
    ''' and render. Moving a parameter line above the compute stage would send zeros or stale
    ''' values.
    ''' </summary>
    Private Sub RefreshReport()
        ' Any failure, including an unknown parameter name, is shown as a message box and the
        ' report is not refreshed.
        Try
            ' The cursor is set inside the Try, so the Finally block puts the default cursor back
            ' even when one of the fill steps below throws.
            Me.Cursor = Cursors.WaitCursor

            ' This lets the wait cursor paint before the long fill steps block the UI thread.
            Application.DoEvents()

            ' Reset discards the previous report definition and its parameters, so the embedded
            ' resource and the parameters below load fresh. It must come before the LocalReport
            ' settings, which it would otherwise wipe.
            ReportViewer1.Reset()
            ' Clearing keeps exactly one data source bound when the report is refreshed again.
            ReportViewer1.LocalReport.DataSources.Clear()
            ' The viewer shows this as the report's title and also offers it as the default file
            ' name when the report is exported.
            ReportViewer1.LocalReport.DisplayName = "Statement of Income and Expense Consolidated Report (Sheet 2)"
            ' This string must match the embedded resource name of the rdlc file. Renaming or
            ' moving the file breaks the lookup.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportIncomeSheet2.rdlc"
            ' Without this, the report cannot show images it references by external path or URL.
            ReportViewer1.LocalReport.EnableExternalImages = True
            ' printing_para is form-level state. Only its font_size and font_name are read in this
            ' method, much further down, as printing_font_size and printing_font_style.
            ' Signatories are fetched later with only the first of these two keys.
            printing_para = ModulePrintingSetup.GetPrintingValues("FINANCIAL CONDITION", "BALANCE SHEET")

            '------------------reset the total
            ProjectNetSurplus_Total = 0
            ' Each current-year total has a _Last partner for the comparison year. Both members of
            ' each pair are zeroed here, before any fill or processing step writes to them, so a
            ' second refresh on the same form starts from the same base as the first.
            ProjectNetSurplus_Last_Total = 0
            ' The GRF pair ends up in grf_total and grf_total_last near the middle of the
            ' parameter stage.
            GRF_Current_YTD_Balance_Total = 0
            GRF_Current_YTD_Balance_Last_Total = 0
            ' The net-after-GRF pair ends up in netaftergrf_total and netaftergrf_total_last.
            NetAfterGRF_Total = 0
            NetAfterGRF_Last_Total = 0
            ' The unrealized pair ends up in unrealized_total and unrealized_total_last.
            Net_Unrealized_Current_YTD_Balance_Total = 0
            Net_Unrealized_Current_YTD_Balance_Last_Total = 0
            ' The net-after-unrealized pair ends up in netafterunrealized_total and
            ' netafterunrealized_total_last.
            NetAfterUnrealized_Total = 0
            NetAfterUnrealized_Last_Total = 0
            ' The annualized pair ends up in annualized_total and annualized_total_last, the last
            ' totals sent before the printing parameters.
            Annualized_Total = 0
            Annualized_Last_Total = 0

            ' This is the month of the picked date, 1 to 12; an end date in September gives 9. The
            ' year of the picked date is not used here. The value feeds numberofmonths and its
            ' spelled-out form below.
            NumberOfMonths = Month(DateTimePicker1.Value)

            ' There are ten slots, one per project position 0 to 9, matching the items the project
            ' boxes map to. They are cleared together with the totals above before any fill step,
            ' so an earlier refresh on this form leaves no values behind.
            For i As Integer = 0 To 9
                ' The loop writes indexes 0 to 9, so each of these arrays must hold at least ten
                ' elements. A shorter array throws here, before any fill step runs, and the Catch
                ' at the bottom shows the message.
                ProjectNetSurplus(i) = 0
                ProjectNetSurplus_Last(i) = 0
                ' NetAfterGRF is read later by selected position as netaftergrf1 to netaftergrf10,
                ' so a position that no routine writes to still sends the 0 set here.
                NetAfterGRF(i) = 0
                NetAfterGRF_Last(i) = 0
                ' The unrealized array feeds unrealized1 to unrealized10 the same way, so it must
                ' be cleared at the same time as the others.
                Net_Unrealized_Current_YTD_Balance(i) = 0
                Net_Unrealized_Current_YTD_Balance_Last(i) = 0
                NetAfterUnrealized(i) = 0
                NetAfterUnrealized_Last(i) = 0
                ' Annualized feeds annualized1 to annualized10 by each box's selected position.
                ' The _Last array is zeroed alongside it but is not read directly in this method.
                Annualized(i) = 0
                Annualized_Last(i) = 0
            Next

            '-----------------------Get the Project Net Surplus/(Deficit)
            Fill_Project()
            ' The fill and processing steps all run before any parameter is built, because the
            ' parameter code below only reads the arrays and totals they leave behind.
            Get_Project_Values()

            '----------------------Get Actual GRF
            Get_GRF_Values()

            ' FillData runs after the project and GRF steps and before its last-year counterpart.
            ' Every step from Fill_Project down to ProcessData_Title runs on each refresh, whether
            ' or not any project box has a selection.
            FillData()

            ' Both FillData steps finish before any ProcessData_ProjectN or
            ' ProcessData_ProjectN_Last call in the box blocks below.
            FillData_LastYear()

            ' This step also runs once per refresh, ahead of the per-box detail loads, so whatever
            ' it produces is in place before the first Fill_Consolidated_Detail call.
            Fill_Undivided_Profits()

            ' Fill_Consolidated runs once for the whole sheet. Fill_Consolidated_Detail below runs
            ' once per filled box, with that box's project id.
            Fill_Consolidated()

            ' ProcessData_Title is the last shared step. After it, the only computation left is
            ' the per-box processing, and everything from the company info onward only reads
            ' results.
            ProcessData_Title()

            ' SelectedIndex is -1 when nothing is chosen. An empty box skips both the detail load
            ' and the processing, so nothing is written for column 1.
            If ComboBoxProject1.SelectedIndex >= 0 Then
                ' The selected item picks the project_id_array entry and the ProcessData_ProjectN
                ' routine, while index fixes the report column: 1 for this box, up to 10 for
                ' ComboBoxOtherProject5. The item order in every project box must therefore match
                ' project_id_array and the numbering of ProcessData_Project1 to
                ' ProcessData_Project10. For example, choosing the fourth item here calls
                ' ProcessData_Project4 with column 1.
                Dim selected_index As Integer = ComboBoxProject1.SelectedIndex
                ' This number ties the block to its report column. It goes only to the
                ' current-year routine, because the _Last routine takes no column.
                Dim index As Integer = 1
                ' The detail for the chosen project id is loaded just before its ProcessData pair
                ' runs. That pair then works on this project, not on the one the previous box
                ' loaded.
                Fill_Consolidated_Detail(project_id_array(selected_index))
                ' Only indexes 0 to 9 have a routine. Any other index still loads the detail but
                ' processes nothing for this column.
                Select Case selected_index
                    ' Case values are zero-based while the routine names start at 1, so the first
                    ' item in the box runs ProcessData_Project1.
                    Case 0
                        ' The current-year routine runs first and receives the column number that
                        ' decides where its figures go.
                        ProcessData_Project1(index)
                        ' The _Last routine gets no column number, so nothing passed here shows
                        ' which box or column called it.
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            ' These are the same steps as the first box, written to column 2. The later boxes fill
            ' columns 3 to 10 the same way.
            If ComboBoxProject2.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxProject2.SelectedIndex
                ' The Select Case below tests this box's own SelectedIndex, so the routine chosen
                ' depends on the item picked, not on this being the second box.
                Dim index As Integer = 2
                ' For example, if the first and second boxes both show the fifth item,
                ' project_id_array(4) is loaded twice, and ProcessData_Project5 runs once with 1
                ' and once with 2.
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            ' A box is skipped entirely when its SelectedIndex is -1, and boxes need not be filled
            ' in order. Column 3 can carry a project while column 2 stays empty.
            If ComboBoxProject3.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxProject3.SelectedIndex
                Dim index As Integer = 3
                ' project_id_array must have an entry at the selected position. If it does not,
                ' the read throws, the Catch shows the message, and no parameter is set and
                ' nothing is rendered.
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            ' The fourth main box follows the same steps for column 4.
            If ComboBoxProject4.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxProject4.SelectedIndex
                Dim index As Integer = 4
                ' For example, if this box shows its tenth item, project_id_array(9) is loaded,
                ' then ProcessData_Project10(4) and ProcessData_Project10_Last run.
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            ' Column 5 is the last of the main project boxes. The next block starts the
            ' other-project boxes at column 6.
            If ComboBoxProject5.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxProject5.SelectedIndex
                Dim index As Integer = 5
                ' Worked case: the second item here loads project_id_array(1) and runs
                ' ProcessData_Project2 with 5.
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            ' The five other-project boxes continue at columns 6 to 10. They pick from the same
            ' project_id_array and the same ProcessData routines as the first five.
            If ComboBoxOtherProject1.SelectedIndex >= 0 Then
                ' The first other-project box writes column 6, one past ComboBoxProject5, so the
                ' column numbers run 1 to 10 across both groups with no gaps.
                Dim selected_index As Integer = ComboBoxOtherProject1.SelectedIndex
                Dim index As Integer = 6
                ' Its item is looked up in project_id_array in the same way, so this box's item
                ' list must also follow that array's order.
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            If ComboBoxOtherProject2.SelectedIndex >= 0 Then
                ' A selection here does not depend on ComboBoxProject2. Both boxes may hold the
                ' same item, and each then runs its own load and routines.
                Dim selected_index As Integer = ComboBoxOtherProject2.SelectedIndex
                Dim index As Integer = 7
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            If ComboBoxOtherProject3.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxOtherProject3.SelectedIndex
                ' This box writes column 8, the third of the other-project columns.
                Dim index As Integer = 8
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            If ComboBoxOtherProject4.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxOtherProject4.SelectedIndex
                ' This box writes column 9.
                Dim index As Integer = 9
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            If ComboBoxOtherProject5.SelectedIndex >= 0 Then
                Dim selected_index As Integer = ComboBoxOtherProject5.SelectedIndex
                ' Column 10 is the highest column any box writes. The last-year routines still run
                ' here for this box, as in every other block.
                Dim index As Integer = 10
                Fill_Consolidated_Detail(project_id_array(selected_index))
                Select Case selected_index
                    Case 0
                        ProcessData_Project1(index)
                        ProcessData_Project1_Last()
                    Case 1
                        ProcessData_Project2(index)
                        ProcessData_Project2_Last()
                    Case 2
                        ProcessData_Project3(index)
                        ProcessData_Project3_Last()
                    Case 3
                        ProcessData_Project4(index)
                        ProcessData_Project4_Last()
                    Case 4
                        ProcessData_Project5(index)
                        ProcessData_Project5_Last()
                    Case 5
                        ProcessData_Project6(index)
                        ProcessData_Project6_Last()
                    Case 6
                        ProcessData_Project7(index)
                        ProcessData_Project7_Last()
                    Case 7
                        ProcessData_Project8(index)
                        ProcessData_Project8_Last()
                    Case 8
                        ProcessData_Project9(index)
                        ProcessData_Project9_Last()
                    Case 9
                        ProcessData_Project10(index)
                        ProcessData_Project10_Last()
                End Select
            End If

            ' The structure created here is replaced at once by the value GetCompanyInfo returns.
            ' Only its three address fields are read below.
            Dim pFieldInfo As New ModuleStructures.COMPANY_INFO
            pFieldInfo = GetCompanyInfo()

            ' The company and project names come from the gs globals, not from pFieldInfo. These
            ' parameters only hold their values until they are applied further down, next to
            ' Doc_Date.
            Dim reportsigplaceP2 As New ReportParameter("CompanyName", gsCompanyName)
            Dim report_project_name As New ReportParameter("ProjectName", gsProjectName)
            ' address_street, address_town and address_city fill address1, address2 and address3
            ' in that order.
            Dim reportsigplaceP3 As New ReportParameter("address1", pFieldInfo.address_street)
            Dim reportsigplaceP4 As New ReportParameter("address2", pFieldInfo.address_town)
            Dim reportsigplaceP5 As New ReportParameter("address3", pFieldInfo.address_city)
            ' "MMMM dd, yyyy" gives the full month name, a two-digit day and a four-digit year.
            ' Month names follow the current culture.
            Dim docDate_R As New ReportParameter("Doc_Date", Format(EndMonthDate_Report, "MMMM dd, yyyy"))

            ' A box with no selection has SelectedIndex -1. Its column gets 0 instead of an array
            ' read at -1, which would throw.
            Dim net_surplus_temp As Decimal = 0
            ' Each column reads the per-project arrays by the selected item's position, not by its
            ' column number. If the first box holds the third project, column 1 shows
            ' ProjectNetSurplus(2). Two boxes holding the same project show the same figure.
            If ComboBoxProject1.SelectedIndex > -1 Then
                ' For example, if ComboBoxProject1 shows its seventh item, SelectedIndex is 6 and
                ' netsurplus1 carries ProjectNetSurplus(6).
                net_surplus_temp = ProjectNetSurplus(ComboBoxProject1.SelectedIndex)
            End If
            ' CStr keeps the Decimal's stored scale, so trailing zeros are not trimmed. Under a
            ' culture that uses a period as the decimal separator, a value stored as 1500.50 is
            ' sent as the text 1500.50.
            Dim net_surplus1_2 As New ReportParameter("netsurplus1", CStr(net_surplus_temp))
            ' SetParameters throws if ReportIncomeSheet2.rdlc declares no parameter with this
            ' name, so every name used below must exist there. CStr formats the Decimal with the
            ' current culture, so the report receives culture-formatted text.
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus1_2)

            ' The temporary value goes back to 0 before each box. Without this, an empty box would
            ' repeat the previous column's figure.
            net_surplus_temp = 0
            ' The test here uses > -1 while the box blocks above used >= 0. For SelectedIndex both
            ' mean that the box has a selection.
            If ComboBoxProject2.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxProject2.SelectedIndex)
            End If
            ' The parameter name ends in the column number, 2 here, not in the selected project's
            ' position.
            Dim net_surplus2_2 As New ReportParameter("netsurplus2", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus2_2)

            net_surplus_temp = 0
            If ComboBoxProject3.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxProject3.SelectedIndex)
            End If
            ' The third box's figure goes to netsurplus3, or 0 when the box is empty.
            Dim net_surplus3_2 As New ReportParameter("netsurplus3", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus3_2)

            net_surplus_temp = 0
            If ComboBoxProject4.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxProject4.SelectedIndex)
            End If
            ' The fourth box's figure goes to netsurplus4.
            Dim net_surplus4_2 As New ReportParameter("netsurplus4", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus4_2)

            net_surplus_temp = 0
            If ComboBoxProject5.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxProject5.SelectedIndex)
            End If
            ' The fifth main box closes the first group of net surplus columns.
            Dim net_surplus5_2 As New ReportParameter("netsurplus5", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus5_2)

            net_surplus_temp = 0
            ' From here on, the other-project boxes supply netsurplus6 to netsurplus10, again read
            ' by their own selected positions.
            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim net_surplus6_2 As New ReportParameter("netsurplus6", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus6_2)

            net_surplus_temp = 0
            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxOtherProject2.SelectedIndex)
            End If
            ' If this box holds the same item as ComboBoxProject2, netsurplus7 and netsurplus2
            ' carry the same number.
            Dim net_surplus7_2 As New ReportParameter("netsurplus7", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus7_2)

            net_surplus_temp = 0
            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim net_surplus8_2 As New ReportParameter("netsurplus8", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus8_2)

            net_surplus_temp = 0
            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxOtherProject4.SelectedIndex)
            End If
            ' The fourth other-project box's figure goes to netsurplus9.
            Dim net_surplus9_2 As New ReportParameter("netsurplus9", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus9_2)

            net_surplus_temp = 0
            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                net_surplus_temp = ProjectNetSurplus(ComboBoxOtherProject5.SelectedIndex)
            End If
            ' netsurplus10 is the last per-column net surplus parameter.
            Dim net_surplus10_2 As New ReportParameter("netsurplus10", CStr(net_surplus_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus10_2)

            ' Totals are passed as computed by the steps above, whichever boxes are filled. For
            ' last year only totals are sent; no per-column last-year parameters are set here.
            Dim net_surplus_total As New ReportParameter("netsurplus_total", CStr(ProjectNetSurplus_Total))
            ' ProjectNetSurplus_Total is sent as it stands. It is not summed here from the ten
            ' column values above.
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus_total)

            ' The comparison-year total comes only from the form-level total, since this method
            ' reads no per-project last-year array.
            Dim net_surplus_total_last As New ReportParameter("netsurplus_total_last", CStr(ProjectNetSurplus_Last_Total))
            Me.ReportViewer1.LocalReport.SetParameters(net_surplus_total_last)

            ' This turns the whole-number percentage into a fraction, so 10 in the spinner is sent
            ' as 0.1.
            Dim grf_percent_2 As New ReportParameter("grf_percent", CStr(CDbl(NumericUpDownGRFPercent.Value) * 0.01))
            ' CDbl turns the Decimal spinner value into a Double, so the product carries binary
            ' rounding and CStr formats it with the current culture. A spinner value of 12.5 is
            ' sent as 0.125.
            Me.ReportViewer1.LocalReport.SetParameters(grf_percent_2)

            ' GRF amounts follow the same rule as net surplus. They are read by the selected
            ' project's position, and an empty box gives 0.
            Dim grf_amount_temp As Decimal = 0
            ' grf_amount1 takes GRF_Current_YTD_Balance at the first box's selected position. This
            ' array is not among those zeroed at the top of the method.
            If ComboBoxProject1.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxProject1.SelectedIndex)
            End If
            ' Each grf_amount parameter is built and applied at once, box by box, like the net
            ' surplus block.
            Dim grf_amount1_2 As New ReportParameter("grf_amount1", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount1_2)

            grf_amount_temp = 0
            If ComboBoxProject2.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxProject2.SelectedIndex)
            End If
            ' The second box's GRF amount goes to grf_amount2, or 0 when the box is empty.
            Dim grf_amount2_2 As New ReportParameter("grf_amount2", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount2_2)

            grf_amount_temp = 0
            If ComboBoxProject3.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxProject3.SelectedIndex)
            End If
            Dim grf_amount3_2 As New ReportParameter("grf_amount3", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount3_2)

            grf_amount_temp = 0
            If ComboBoxProject4.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxProject4.SelectedIndex)
            End If
            Dim grf_amount4_2 As New ReportParameter("grf_amount4", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount4_2)

            grf_amount_temp = 0
            If ComboBoxProject5.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxProject5.SelectedIndex)
            End If
            ' The fifth main box closes the first group of GRF columns.
            Dim grf_amount5_2 As New ReportParameter("grf_amount5", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount5_2)

            grf_amount_temp = 0
            ' The other-project boxes fill grf_amount6 to grf_amount10.
            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim grf_amount6_2 As New ReportParameter("grf_amount6", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount6_2)

            grf_amount_temp = 0
            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim grf_amount7_2 As New ReportParameter("grf_amount7", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount7_2)

            grf_amount_temp = 0
            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim grf_amount8_2 As New ReportParameter("grf_amount8", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount8_2)

            grf_amount_temp = 0
            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim grf_amount9_2 As New ReportParameter("grf_amount9", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount9_2)

            grf_amount_temp = 0
            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                grf_amount_temp = GRF_Current_YTD_Balance(ComboBoxOtherProject5.SelectedIndex)
            End If
            ' grf_amount10 is the last per-column GRF amount.
            Dim grf_amount10_2 As New ReportParameter("grf_amount10", CStr(grf_amount_temp))
            Me.ReportViewer1.LocalReport.SetParameters(grf_amount10_2)
            ' The GRF totals follow straight after the tenth column, sent from the form-level
            ' totals rather than summed here.
            Dim grf_total As New ReportParameter("grf_total", CStr(GRF_Current_YTD_Balance_Total))
            Me.ReportViewer1.LocalReport.SetParameters(grf_total)

            ' The comparison-year GRF total has no per-column counterpart in this method.
            Dim grf_total_last As New ReportParameter("grf_total_last", CStr(GRF_Current_YTD_Balance_Last_Total))
            Me.ReportViewer1.LocalReport.SetParameters(grf_total_last)

            ' NetAfterGRF was zeroed at the top, so a selected position that no routine wrote to
            ' sends 0 rather than a figure from an earlier refresh.
            Dim net_after_temp As Decimal = 0
            If ComboBoxProject1.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxProject1.SelectedIndex)
            End If
            ' The first box's net-after-GRF figure is sent as netaftergrf1.
            Dim net_after_grf1_2 As New ReportParameter("netaftergrf1", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf1_2)

            net_after_temp = 0
            If ComboBoxProject2.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxProject2.SelectedIndex)
            End If
            Dim net_after_grf2_2 As New ReportParameter("netaftergrf2", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf2_2)

            net_after_temp = 0
            If ComboBoxProject3.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxProject3.SelectedIndex)
            End If
            Dim net_after_grf3_2 As New ReportParameter("netaftergrf3", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf3_2)

            net_after_temp = 0
            If ComboBoxProject4.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxProject4.SelectedIndex)
            End If
            Dim net_after_grf4_2 As New ReportParameter("netaftergrf4", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf4_2)

            net_after_temp = 0
            If ComboBoxProject5.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxProject5.SelectedIndex)
            End If
            ' The fifth main box's figure is sent as netaftergrf5.
            Dim net_after_grf5_2 As New ReportParameter("netaftergrf5", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf5_2)

            net_after_temp = 0
            ' The other-project boxes continue as netaftergrf6 to netaftergrf10.
            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim net_after_grf6_2 As New ReportParameter("netaftergrf6", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf6_2)

            net_after_temp = 0
            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim net_after_grf7_2 As New ReportParameter("netaftergrf7", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf7_2)

            net_after_temp = 0
            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim net_after_grf8_2 As New ReportParameter("netaftergrf8", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf8_2)

            net_after_temp = 0
            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim net_after_grf9_2 As New ReportParameter("netaftergrf9", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf9_2)

            net_after_temp = 0
            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                net_after_temp = NetAfterGRF(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim net_after_grf10_2 As New ReportParameter("netaftergrf10", CStr(net_after_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_grf10_2)
            ' The current-year and comparison-year net-after-GRF totals come straight from the
            ' form-level totals zeroed at the top.
            Dim total_net_after_grf_2 As New ReportParameter("netaftergrf_total", CStr(NetAfterGRF_Total))
            Me.ReportViewer1.LocalReport.SetParameters(total_net_after_grf_2)
            Dim total_net_after_grf_last_2 As New ReportParameter("netaftergrf_total_last", CStr(NetAfterGRF_Last_Total))
            Me.ReportViewer1.LocalReport.SetParameters(total_net_after_grf_last_2)

            ' The unrealized figures follow the same per-column rule, read from
            ' Net_Unrealized_Current_YTD_Balance at each box's selected position.
            Dim unrealized_temp As Decimal = 0
            If ComboBoxProject1.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxProject1.SelectedIndex)
            End If
            ' The first box's figure is sent as unrealized1.
            Dim unrealized1_2 As New ReportParameter("unrealized1", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized1_2)

            unrealized_temp = 0
            If ComboBoxProject2.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxProject2.SelectedIndex)
            End If
            Dim unrealized2_2 As New ReportParameter("unrealized2", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized2_2)

            unrealized_temp = 0
            If ComboBoxProject3.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxProject3.SelectedIndex)
            End If
            Dim unrealized3_2 As New ReportParameter("unrealized3", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized3_2)

            unrealized_temp = 0
            If ComboBoxProject4.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxProject4.SelectedIndex)
            End If
            Dim unrealized4_2 As New ReportParameter("unrealized4", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized4_2)

            unrealized_temp = 0
            If ComboBoxProject5.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxProject5.SelectedIndex)
            End If
            ' unrealized5 is the last of the main project boxes.
            Dim unrealized5_2 As New ReportParameter("unrealized5", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized5_2)

            unrealized_temp = 0
            ' The other-project boxes continue as unrealized6 to unrealized10.
            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim unrealized6_2 As New ReportParameter("unrealized6", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized6_2)

            unrealized_temp = 0
            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim unrealized7_2 As New ReportParameter("unrealized7", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized7_2)

            unrealized_temp = 0
            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim unrealized8_2 As New ReportParameter("unrealized8", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized8_2)

            unrealized_temp = 0
            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim unrealized9_2 As New ReportParameter("unrealized9", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized9_2)

            unrealized_temp = 0
            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                unrealized_temp = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim unrealized10_2 As New ReportParameter("unrealized10", CStr(unrealized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized10_2)

            ' Both unrealized totals are sent as computed by the processing steps, whichever boxes
            ' are filled.
            Dim unrealized_total As New ReportParameter("unrealized_total", CStr(Net_Unrealized_Current_YTD_Balance_Total))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized_total)
            Dim unrealized_total_last As New ReportParameter("unrealized_total_last", CStr(Net_Unrealized_Current_YTD_Balance_Last_Total))
            Me.ReportViewer1.LocalReport.SetParameters(unrealized_total_last)

            ' The net-after-unrealized figures repeat the same pattern with NetAfterUnrealized,
            ' also zeroed at the top of the method.
            Dim net_after_un_temp As Decimal = 0
            If ComboBoxProject1.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxProject1.SelectedIndex)
            End If
            ' The first box's figure is sent as netafterunrealized1.
            Dim net_after_un1_2 As New ReportParameter("netafterunrealized1", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un1_2)

            net_after_un_temp = 0
            If ComboBoxProject2.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxProject2.SelectedIndex)
            End If
            Dim net_after_un2_2 As New ReportParameter("netafterunrealized2", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un2_2)

            net_after_un_temp = 0
            If ComboBoxProject3.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxProject3.SelectedIndex)
            End If
            Dim net_after_un3_2 As New ReportParameter("netafterunrealized3", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un3_2)

            net_after_un_temp = 0
            If ComboBoxProject4.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxProject4.SelectedIndex)
            End If
            Dim net_after_un4_2 As New ReportParameter("netafterunrealized4", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un4_2)

            net_after_un_temp = 0
            If ComboBoxProject5.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxProject5.SelectedIndex)
            End If
            Dim net_after_un5_2 As New ReportParameter("netafterunrealized5", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un5_2)

            net_after_un_temp = 0
            ' The other-project boxes continue as netafterunrealized6 to netafterunrealized10.
            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim net_after_un6_2 As New ReportParameter("netafterunrealized6", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un6_2)

            net_after_un_temp = 0
            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim net_after_un7_2 As New ReportParameter("netafterunrealized7", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un7_2)

            net_after_un_temp = 0
            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim net_after_un8_2 As New ReportParameter("netafterunrealized8", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un8_2)

            net_after_un_temp = 0
            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim net_after_un9_2 As New ReportParameter("netafterunrealized9", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un9_2)

            net_after_un_temp = 0
            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                net_after_un_temp = NetAfterUnrealized(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim net_after_un10_2 As New ReportParameter("netafterunrealized10", CStr(net_after_un_temp))
            Me.ReportViewer1.LocalReport.SetParameters(net_after_un10_2)

            ' The net-after-unrealized totals close this group of parameters.
            Dim total_net_after_un_2 As New ReportParameter("netafterunrealized_total", CStr(NetAfterUnrealized_Total))
            Me.ReportViewer1.LocalReport.SetParameters(total_net_after_un_2)
            Dim total_net_after_un_last_2 As New ReportParameter("netafterunrealized_total_last", CStr(NetAfterUnrealized_Last_Total))
            Me.ReportViewer1.LocalReport.SetParameters(total_net_after_un_last_2)

            ' The annualized figures are the last per-column amounts, read from Annualized at each
            ' box's selected position.
            Dim annualized_temp As Decimal = 0
            If ComboBoxProject1.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxProject1.SelectedIndex)
            End If
            ' The first box's annualized figure is sent as annualized1.
            Dim annualized1_2 As New ReportParameter("annualized1", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized1_2)

            annualized_temp = 0
            If ComboBoxProject2.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxProject2.SelectedIndex)
            End If
            Dim annualized2_2 As New ReportParameter("annualized2", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized2_2)

            annualized_temp = 0
            If ComboBoxProject3.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxProject3.SelectedIndex)
            End If
            Dim annualized3_2 As New ReportParameter("annualized3", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized3_2)

            annualized_temp = 0
            If ComboBoxProject4.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxProject4.SelectedIndex)
            End If
            Dim annualized4_2 As New ReportParameter("annualized4", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized4_2)

            annualized_temp = 0
            If ComboBoxProject5.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxProject5.SelectedIndex)
            End If
            Dim annualized5_2 As New ReportParameter("annualized5", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized5_2)

            annualized_temp = 0
            ' The other-project boxes continue as annualized6 to annualized10.
            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim annualized6_2 As New ReportParameter("annualized6", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized6_2)

            annualized_temp = 0
            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim annualized7_2 As New ReportParameter("annualized7", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized7_2)

            annualized_temp = 0
            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim annualized8_2 As New ReportParameter("annualized8", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized8_2)

            annualized_temp = 0
            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim annualized9_2 As New ReportParameter("annualized9", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized9_2)

            annualized_temp = 0
            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                annualized_temp = Annualized(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim annualized10_2 As New ReportParameter("annualized10", CStr(annualized_temp))
            Me.ReportViewer1.LocalReport.SetParameters(annualized10_2)

            ' The annualized totals are the last amount parameters set before the printing and
            ' label parameters.
            Dim annualized_total_2 As New ReportParameter("annualized_total", CStr(Annualized_Total))
            Me.ReportViewer1.LocalReport.SetParameters(annualized_total_2)
            Dim annualized_total_last As New ReportParameter("annualized_total_last", CStr(Annualized_Last_Total))
            Me.ReportViewer1.LocalReport.SetParameters(annualized_total_last)

            '---------------------------------Printing Parameter
            Dim font_size_2 As New ReportParameter("printing_font_size", printing_para.font_size)
            ' The font name is passed under the parameter name printing_font_style.
            Dim font_style_2 As New ReportParameter("printing_font_style", printing_para.font_name)

            ' company_TIN starts as Nothing and only changes in the branches below.
            Dim company_TIN As String = Nothing
            Dim TIN_Value As String = Nothing
            ' This reads the stored value under the key tin, which then decides between the
            ' first-run and later-run branches.
            TIN_Value = ModuleVariable.GetVariableValues("tin")
            ' In Visual Basic, comparing a String to Nothing with = is also true for an empty
            ' string, so a stored empty value takes this branch too. The first run stores "-" and
            ' prints a blank TIN. Later runs read "-" back and print it.
            If TIN_Value = Nothing Then
                ' If the save fails, a message is shown and company_TIN stays Nothing for this
                ' run.
                If Not ModuleVariable.SetVariableValues("tin", "-") Then
                    ' The message box does not stop the method. The refresh continues, and the tin
                    ' parameter is built from Nothing.
                    MsgBox("Project variable save failed.")
                Else
                    company_TIN = ""
                End If
            Else
                ' Whatever text is stored is passed through unchanged, with no trimming or
                ' checking.
                company_TIN = TIN_Value
            End If
            ' The tin parameter is built here and applied at once, unlike the company and address
            ' parameters built earlier, which are only applied further down.
            Dim company_TIN_2 As New ReportParameter("tin", company_TIN)
            ' The report parameter program_version receives gsProductName. The names differ, so a
            ' search for one will not find the other.
            Dim program_version_2 As New ReportParameter("program_version", gsProductName)
            ' The user name printed on the report comes from the gsUser global.
            Dim user_name_2 As New ReportParameter("user_name", gsUser)
            Me.ReportViewer1.LocalReport.SetParameters(company_TIN_2)
            Me.ReportViewer1.LocalReport.SetParameters(program_version_2)
            Me.ReportViewer1.LocalReport.SetParameters(user_name_2)

            Dim Lang_Cult As String = System.Globalization.CultureInfo.CurrentCulture.Name
            ' The symbol comes from the machine's current culture. The same data prints with a
            ' different symbol under another regional setting.
            Dim Currency_Symbol As String = System.Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol
            ' The symbol is sent as text. Amounts themselves are sent without a symbol, as the
            ' CStr calls above show.
            Dim currency_2 As New ReportParameter("currency_symbol", Currency_Symbol)

            Me.ReportViewer1.LocalReport.SetParameters(currency_2)

            ' A ReportParameter only holds its name and value until SetParameters hands it to the
            ' report, so building these near the top and applying them here changes nothing about
            ' their values.
            Me.ReportViewer1.LocalReport.SetParameters(reportsigplaceP2)
            Me.ReportViewer1.LocalReport.SetParameters(report_project_name)

            Me.ReportViewer1.LocalReport.SetParameters(reportsigplaceP3)
            Me.ReportViewer1.LocalReport.SetParameters(reportsigplaceP4)
            Me.ReportViewer1.LocalReport.SetParameters(reportsigplaceP5)
            ' The document date and the column date headings below all format EndMonthDate_Report,
            ' not the value of the date picker.
            Me.ReportViewer1.LocalReport.SetParameters(docDate_R)

            ' Signatories use the same "FINANCIAL CONDITION" key as the printing setup. Each of
            ' the three signature blocks has a head, name and position parameter.
            signatories_para = ModulePrintingSetup.GetSignatoriesValues("FINANCIAL CONDITION")
            ' The three signature blocks are read from the same signatories_para structure,
            ' fetched just above.
            Dim signatories_head1_2 As New ReportParameter("signatories_head1", signatories_para.signature_head1)
            Dim signatories_name1_2 As New ReportParameter("signatories_name1", signatories_para.signature_name1)
            Dim signatories_position1_2 As New ReportParameter("signatories_position1", signatories_para.signature_position1)

            Dim signatories_head2_2 As New ReportParameter("signatories_head2", signatories_para.signature_head2)
            Dim signatories_name2_2 As New ReportParameter("signatories_name2", signatories_para.signature_name2)
            Dim signatories_position2_2 As New ReportParameter("signatories_position2", signatories_para.signature_position2)

            Dim signatories_head3_2 As New ReportParameter("signatories_head3", signatories_para.signature_head3)
            Dim signatories_name3_2 As New ReportParameter("signatories_name3", signatories_para.signature_name3)
            Dim signatories_position3_2 As New ReportParameter("signatories_position3", signatories_para.signature_position3)

            ' Signature block 1 is applied first, then blocks 2 and 3, each as head, name and
            ' position.
            Me.ReportViewer1.LocalReport.SetParameters(signatories_head1_2)
            Me.ReportViewer1.LocalReport.SetParameters(signatories_name1_2)
            Me.ReportViewer1.LocalReport.SetParameters(signatories_position1_2)

            Me.ReportViewer1.LocalReport.SetParameters(signatories_head2_2)
            Me.ReportViewer1.LocalReport.SetParameters(signatories_name2_2)
            Me.ReportViewer1.LocalReport.SetParameters(signatories_position2_2)

            Me.ReportViewer1.LocalReport.SetParameters(signatories_head3_2)
            Me.ReportViewer1.LocalReport.SetParameters(signatories_name3_2)
            Me.ReportViewer1.LocalReport.SetParameters(signatories_position3_2)

            ' The font size and font name from printing_para, fetched at the start of the method,
            ' are applied only here.
            Me.ReportViewer1.LocalReport.SetParameters(font_size_2)
            Me.ReportViewer1.LocalReport.SetParameters(font_style_2)

            ' Headers and Project_Included are read by column position 0 to 9. The amount
            ' parameters above are read by the selected project's position instead.
            Dim project_name_header_1 As New ReportParameter("header_project1", ProjectNameHeader(0))
            ' ProjectNameHeader must hold at least ten entries for indexes 0 to 9. If the third
            ' box holds the first project, header_project3 shows ProjectNameHeader(2) while
            ' netsurplus3 shows ProjectNetSurplus(0).
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_1)
            Dim project_name_header_2 As New ReportParameter("header_project2", ProjectNameHeader(1))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_2)
            Dim project_name_header_3 As New ReportParameter("header_project3", ProjectNameHeader(2))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_3)
            Dim project_name_header_4 As New ReportParameter("header_project4", ProjectNameHeader(3))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_4)
            Dim project_name_header_5 As New ReportParameter("header_project5", ProjectNameHeader(4))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_5)

            ' "MMM-yyyy" gives the abbreviated month name and the year. It heads the current-year
            ' and comparison-year columns.
            Dim project_current_year_date As New ReportParameter("project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy"))
            ' For example, an EndMonthDate_Report in September of a given year gives a heading
            ' such as Sep followed by a dash and the four-digit year, with the month name taken
            ' from the current culture.
            ReportViewer1.LocalReport.SetParameters(project_current_year_date)
            Dim project_last_year_date As New ReportParameter("project_last_year_date", Format(LastYearMonthDate_Report, "MMM-yyyy"))
            ' The comparison-year heading uses LastYearMonthDate_Report, a separate form-level
            ' date, not a value derived here from the date picker.
            ReportViewer1.LocalReport.SetParameters(project_last_year_date)

            ' Headers 6 to 10 cover the other-project columns and are still read at column
            ' positions 5 to 9.
            Dim project_name_header_6 As New ReportParameter("header_project6", ProjectNameHeader(5))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_6)
            Dim project_name_header_7 As New ReportParameter("header_project7", ProjectNameHeader(6))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_7)
            Dim project_name_header_8 As New ReportParameter("header_project8", ProjectNameHeader(7))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_8)
            Dim project_name_header_9 As New ReportParameter("header_project9", ProjectNameHeader(8))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_9)
            Dim project_name_header_10 As New ReportParameter("header_project10", ProjectNameHeader(9))
            Me.ReportViewer1.LocalReport.SetParameters(project_name_header_10)

            ' The other-project columns get the same two dates as the first five.
            Dim other_project_current_year_date As New ReportParameter("other_project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy"))
            ' The two date headings are sent under separate parameter names for the other-project
            ' columns, even though their values match the first pair.
            ReportViewer1.LocalReport.SetParameters(other_project_current_year_date)
            Dim other_project_last_year_date As New ReportParameter("other_project_last_year_date", Format(LastYearMonthDate_Report, "MMM-yyyy"))
            ReportViewer1.LocalReport.SetParameters(other_project_last_year_date)

            'project below-----------------------------------------------------------------
            Dim project_included_1 As New ReportParameter("project_included1", Project_Included(0))
            ' Project_Included must also hold at least ten entries, read at column positions 0 to
            ' 9 like the headers.
            ReportViewer1.LocalReport.SetParameters(project_included_1)
            Dim project_included_2 As New ReportParameter("project_included2", Project_Included(1))
            ReportViewer1.LocalReport.SetParameters(project_included_2)
            Dim project_included_3 As New ReportParameter("project_included3", Project_Included(2))
            ReportViewer1.LocalReport.SetParameters(project_included_3)
            Dim project_included_4 As New ReportParameter("project_included4", Project_Included(3))
            ReportViewer1.LocalReport.SetParameters(project_included_4)
            Dim project_included_5 As New ReportParameter("project_included5", Project_Included(4))
            ReportViewer1.LocalReport.SetParameters(project_included_5)

            ' project_included6 to project_included10 belong to the other-project columns.
            Dim project_included_6 As New ReportParameter("project_included6", Project_Included(5))
            ReportViewer1.LocalReport.SetParameters(project_included_6)
            Dim project_included_7 As New ReportParameter("project_included7", Project_Included(6))
            ReportViewer1.LocalReport.SetParameters(project_included_7)
            Dim project_included_8 As New ReportParameter("project_included8", Project_Included(7))
            ReportViewer1.LocalReport.SetParameters(project_included_8)
            Dim project_included_9 As New ReportParameter("project_included9", Project_Included(8))
            ReportViewer1.LocalReport.SetParameters(project_included_9)
            Dim project_included_10 As New ReportParameter("project_included10", Project_Included(9))
            ReportViewer1.LocalReport.SetParameters(project_included_10)

            ' This is passed as an integer string from 1 to 12.
            Dim numberofmonth As New ReportParameter("numberofmonths", NumberOfMonths.ToString)
            ' NumberOfMonths was set from the picker's month before the fill steps ran, so this
            ' parameter matches the month used during the whole refresh.
            Me.ReportViewer1.LocalReport.SetParameters(numberofmonth)

            ' SpellNumber takes the count as text. Its result is upper-cased for the report, so a
            ' count of 9 is sent as SpellNumber("9") in capitals.
            Dim SpelledOutNumberOfMonths As String = SpellNumber(CStr(NumberOfMonths))
            ' The upper-casing applies to the whole string SpellNumber returns.
            Dim numberofmonthsinword As New ReportParameter("numberofmonths_inword", SpelledOutNumberOfMonths.ToUpper)
            Me.ReportViewer1.LocalReport.SetParameters(numberofmonthsinword)

            ' The viewer shows its progress indicator while the report is processed.
            ReportViewer1.ShowProgress = True

            ' A new source object is created on each refresh, because the Clear near the top
            ' removed the previous one.
            Dim data_source1 As ReportDataSource = New ReportDataSource
            ' This name must match the dataset name declared in the rdlc. A mismatch leaves the
            ' report without data and shows a data source error.
            data_source1.Name = "dsBalanceSheetConsolidated_BalanceSheet"
            ' The BalanceSheet table is bound as it stands after the fill steps above, so those
            ' steps must finish before this line.
            data_source1.Value = Me.myDataSetProcessed.Tables("BalanceSheet")
            ' It is added after every parameter is set, so the only data the report sees is this
            ' BalanceSheet table.
            Me.ReportViewer1.LocalReport.DataSources.Add(data_source1)

            ' PrintLayout shows page boundaries as they will print. With ZoomMode set to Percent,
            ' the viewer uses its ZoomPercent value instead of fitting the page.
            ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            ' The zoom mode is set after the print layout is chosen and before the render below.
            ReportViewer1.ZoomMode = ZoomMode.Percent

            ' This lets queued paint messages run before the render starts.
            Application.DoEvents()

            ' The render runs last, so it uses every parameter and the data source set above.
            Me.ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Only the exception's message is shown. Parameters set before the failure stay on the
            ' viewer, and the render is skipped when the failure comes before it.
            MsgBox(ex.Message)
        Finally
            ' This runs on both success and failure, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
