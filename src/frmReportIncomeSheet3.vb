' Builds the consolidated income and expense statement shown in ReportViewer1 from the form's
' current state. RefreshReport first resets the viewer and zeroes the shared running totals and
' per-project arrays, then runs a fixed chain of loading routines once. Each of the ten project
' combos that has a selection then loads detail for its project id and runs the numbered
' current-year and last-year routines picked by its index, each with a fixed column slot from 1 to
' 10. The figures are then read back by each combo's index, along with group totals and the
' company, date, TIN, signatory, font, header and inclusion values, and sent to the embedded
' report one parameter at a time. The BalanceSheet table is bound last and the report is rendered,
' and the method relies on that order: reset, load, process, parameters, data source, render.
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Globalization

Partial Public Class frmReportIncomeSheet3
    Inherits Form

    ''' <summary>
    ''' Rebuilds the whole consolidated statement from the current form state: the ten project
    ''' combos, the date picker and the GRF percent box. It clears the viewer, zeroes the running
    ''' figures and loads the data. It then processes each selected column and passes every figure
    ''' to the embedded report as a parameter. If any step throws, the run stops there and the
    ''' message is shown. The cursor is restored either way.
    ''' </summary>
    Private Sub RefreshReport()

        ' The whole build, from the viewer reset to the rendering call, sits in this one block. If
        ' a loader throws, the DataSources.Add near the end is skipped as well. The Clear at the
        ' start has already run by then, so after a failed run the viewer holds neither the
        ' previous data source nor a new one.
        Try
            ' The wait cursor is set first, and DoEvents lets it appear before the long data
            ' loading starts.
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents handles every pending window message, not only the repaint for the cursor.
            ' Queued clicks or key presses on this form can therefore run their handlers here,
            ' before the data loading begins.
            Application.DoEvents()

            ' Reset drops the previous report definition and its parameter values, so a second
            ' refresh starts clean. The definition must be set again below before any
            ' SetParameters call, because parameters are checked against the loaded definition.
            ReportViewer1.Reset()
            ' Clearing here keeps a second refresh from adding another copy of the BalanceSheet
            ' data source below.
            ReportViewer1.LocalReport.DataSources.Clear()

            ' The viewer also uses this as the default file name when the report is exported.
            ReportViewer1.LocalReport.DisplayName = "Statement of Income and Expense Consolidated Report (Sheet 3)"
            ' Namespace-qualified manifest resource name of the report file. It must match the
            ' embedded resource exactly, so renaming the file or the root namespace stops the
            ' report from loading.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportIncomeSheet3.rdlc"
            ' Needed for the report to show images loaded from outside the assembly. With this
            ' off, such images are not rendered.
            ReportViewer1.LocalReport.EnableExternalImages = True
            ' Printing font settings are read here. Their size and name are passed to the report
            ' near the end.
            printing_para = GetPrintingValues("FINANCIAL CONDITION", "BALANCE SHEET")

            ' All group totals are zeroed at the start of every refresh; nothing else in this
            ' method clears them before the per-column steps run. Main-column totals use the
            ' _Total and _Last_Total names. Other-column totals use _Total_Other and
            ' _Last_Total_Other, some with shorter stems: GRF_Total_Other pairs with
            ' GRF_Current_YTD_Balance_Total.
            ProjectNetSurplus_Total = 0
            ' Last-year partner of the total above. Current-year and last-year figures live in
            ' separate fields and reach the report as netsurplus_total and netsurplus_total_last.
            ProjectNetSurplus_Last_Total = 0
            ' Main-group GRF total, later passed as grf_total. Unlike the other main totals, it
            ' keeps the Current_YTD_Balance stem in its name.
            GRF_Current_YTD_Balance_Total = 0
            ' Passed to the report as grf_total_last.
            GRF_Current_YTD_Balance_Last_Total = 0
            ' Reported as netaftergrf_total. Its last-year partner on the next line becomes
            ' netaftergrf_total_last.
            NetAfterGRF_Total = 0
            NetAfterGRF_Last_Total = 0
            ' Reported as unrealized_total, and the next line as unrealized_total_last.
            Net_Unrealized_Current_YTD_Balance_Total = 0
            Net_Unrealized_Current_YTD_Balance_Last_Total = 0
            ' Reported as netafterunrealized_total and, on the next line,
            ' netafterunrealized_total_last.
            NetAfterUnrealized_Total = 0
            NetAfterUnrealized_Last_Total = 0
            ' Reported as annualized_total, with the next line as annualized_total_last.
            Annualized_Total = 0
            Annualized_Last_Total = 0

            ' First of the other-group totals, sent as netsurplus_total_other. The next line is
            ' sent as netsurplus_total_last_other.
            ProjectNetSurplus_Total_Other = 0
            ProjectNetSurplus_Last_Total_Other = 0
            ' Sent as grf_total_other. GRF_Last_Total_Other on the next line becomes
            ' grf_total_last_other.
            GRF_Total_Other = 0
            GRF_Last_Total_Other = 0
            ' Sent as netaftergrf_total_other and, on the next line, netaftergrf_total_last_other.
            NetAfterGRF_Total_Other = 0
            NetAfterGRF_Last_Total_Other = 0
            ' Sent as unrealized_total_other, with the next line as unrealized_total_last_other.
            Net_Unrealized_Total_Other = 0
            Net_Unrealized_Last_Total_Other = 0
            ' Sent as netafterunrealized_total_other, with the next line as
            ' netafterunrealized_total_last_other.
            NetAfterUnrealized_Total_Other = 0
            NetAfterUnrealized_Last_Total_Other = 0
            ' Sent as annualized_total_other, with the next line as annualized_total_last_other.
            ' These two groups reset all 24 totals that are later passed to the report, so any new
            ' total needs its own reset here as well.
            Annualized_Total_Other = 0
            Annualized_Last_Total_Other = 0

            ' The number of months covered is the calendar month of the picked date, 1 to 12, so a
            ' date in September gives 9. It is passed to the report both as digits and, through
            ' SpellNumber, as upper-cased words.
            NumberOfMonths = DateAndTime.Month(DateTimePicker1.Value)

            ' Ten slots, indexes 0 to 9, one per project position in the combo lists. The Select
            ' Case blocks below handle the same ten indexes. These arrays are zeroed so that a
            ' project not selected in this run does not carry a figure over from an earlier one.
            For i = 0 To 9
                ' Read back below by each combo's selected index for netsurplus1 to netsurplus10.
                ' A project picked in no combo keeps 0 here, but it is also never read.
                ProjectNetSurplus(i) = 0
                ' Cleared together with its current-year partner. Nothing later in this method
                ' reads it back.
                ProjectNetSurplus_Last(i) = 0
                ' Source of netaftergrf1 to netaftergrf10.
                NetAfterGRF(i) = 0
                NetAfterGRF_Last(i) = 0
                ' Source of unrealized1 to unrealized10. It is read through dnum rather than num.
                Net_Unrealized_Current_YTD_Balance(i) = 0
                Net_Unrealized_Current_YTD_Balance_Last(i) = 0
                ' Source of netafterunrealized1 to netafterunrealized10.
                NetAfterUnrealized(i) = 0
                NetAfterUnrealized_Last(i) = 0
                ' Source of annualized1 to annualized10. Each of these ten arrays must hold at
                ' least ten entries. Otherwise this loop throws IndexOutOfRangeException into the
                ' Catch before any data is loaded.
                Annualized(i) = 0
                Annualized_Last(i) = 0
            Next

            ' These loading steps run once per refresh, ahead of every per-column block below.
            Fill_Project()
            ' This method never assigns project_id_array, ProjectNameHeader or Project_Included,
            ' yet it indexes all three later by position. Each must hold an entry for every
            ' position 0 to 9 that gets used by the time those reads happen.
            Get_Project_Values()
            ' Runs once, after Get_Project_Values and before the current-year and last-year loads.
            ' This method itself reads the GRF percent box only when it builds grf_percent.
            Get_GRF_Values()

            ' The current-year load runs first and the last-year load next. Both finish before any
            ' ProcessData routine below is called.
            FillData()
            FillData_LastYear()
            ' Called once per refresh, between the last-year load and the consolidated load.
            Fill_Undivided_Profits()
            ' Fill_Consolidated runs once for the whole refresh. Fill_Consolidated_Detail, below,
            ' runs once for each combo that has a selection, with that project's id.
            Fill_Consolidated()

            ' Runs once per refresh, after every loader and before the first column block,
            ' whatever the combos hold.
            ProcessData_Title()

            ' The starting 0 is never handed on. Each block below assigns its own slot before
            ' calling anything with cnt.
            Dim cnt As Integer = 0
            ' SelectedIndex is -1 when nothing is chosen. That column is skipped here and later
            ' reported as zero.
            If ComboBoxProject1.SelectedIndex >= 0 Then
                ' The same index picks both the id in project_id_array and the ProcessData
                ' routine. Item order in every project combo must therefore match the order of
                ' project_id_array. With index 3 selected, the id comes from project_id_array(3)
                ' and ProcessData_Project4 runs.
                Dim idx As Integer = ComboBoxProject1.SelectedIndex
                ' cnt is the column slot: 1 to 5 for the main combos and 6 to 10 for the other
                ' combos. Each block sets its own fixed number, so a skipped combo leaves its
                ' column empty rather than shifting the later columns.
                cnt = 1
                ' The detail for this selection is loaded just before its current-year and
                ' last-year steps, which run back to back. Only then is the next combo looked at.
                Fill_Consolidated_Detail(project_id_array(idx))
                ' The combo index, not the column, picks which ProcessData_ProjectN routine runs.
                ' Index 0 runs Project1 and index 9 runs Project10. cnt says which report column,
                ' 1 to 10, gets the result. So a project at index 6 picked in the third main combo
                ' runs ProcessData_Project7 with cnt 3.
                Select Case idx
                    ' Only indexes 0 to 9 have a Case. For a combo index of 10 or more,
                    ' Fill_Consolidated_Detail still runs, but no processing routine is called
                    ' with this cnt.
                    Case 0
                        ProcessData_Project1(cnt)
                        ' The last-year step gets the same cnt, so both years of one project are
                        ' tied to a single report column.
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ' Each Case calls the routine numbered one higher than its index: index 1
                        ' runs ProcessData_Project2.
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ' Index 9, the last Case, runs ProcessData_Project10.
                        ProcessData_Project10_Last(cnt)

                End Select

            End If

            ' Same as the first block, with cnt 2. The blocks run in combo order, so columns are
            ' processed 1 to 10.
            If ComboBoxProject2.SelectedIndex >= 0 Then
                ' Read again from the combo rather than reusing the first block's idx, because a
                ' variable declared inside an If block exists only within that block.
                Dim idx As Integer = ComboBoxProject2.SelectedIndex
                ' The parameter section never uses cnt. netsurplus2 and the other position-2
                ' parameters read ComboBoxProject2 directly. cnt and the combo-to-parameter
                ' mapping must therefore be kept in step by hand.
                cnt = 2
                ' Called for every combo, even when this combo names the same project as an
                ' earlier one. Each block therefore starts from a detail load for its own
                ' selection.
                Fill_Consolidated_Detail(project_id_array(idx))
                ' The Case mapping is identical to the first block. Only the slot differs.
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' If this combo repeats a project picked above, that project's ProcessData routines
            ' run again, this time with cnt 3. They run once for each combo that names it.
            If ComboBoxProject3.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxProject3.SelectedIndex
                cnt = 3
                Fill_Consolidated_Detail(project_id_array(idx))
                ' All ten blocks carry the same ten Cases. Adding an eleventh project means adding
                ' a Case to every block.
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' Fourth main combo, slot 4.
            If ComboBoxProject4.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxProject4.SelectedIndex
                cnt = 4
                ' Nothing is cleared between combos in this method. This call starts from whatever
                ' state the previous block's Fill_Consolidated_Detail left.
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' Last main-group block. After it, slots 1 to 5 have been used by those main combos
            ' that hold a selection.
            If ComboBoxProject5.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxProject5.SelectedIndex
                cnt = 5
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' The other-project combos continue the numbering at 6, so their results go to columns
            ' 6 to 10. The parameters below read these same combos for positions 6 to 10.
            If ComboBoxOtherProject1.SelectedIndex >= 0 Then
                ' The other combos index the same project_id_array and reach the same ProcessData
                ' routines as the main combos. Only the slot number sets them apart.
                Dim idx As Integer = ComboBoxOtherProject1.SelectedIndex
                ' Example: with ComboBoxOtherProject1 on index 2, Fill_Consolidated_Detail gets
                ' project_id_array(2), then ProcessData_Project3 and ProcessData_Project3_Last run
                ' with cnt 6.
                cnt = 6
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select

            End If

            ' Second other combo, slot 7, which is the same position its parameters take below.
            If ComboBoxOtherProject2.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxOtherProject2.SelectedIndex
                cnt = 7
                ' As in every block, the detail load comes before both ProcessData calls for this
                ' column.
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' Third other combo, slot 8.
            If ComboBoxOtherProject3.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxOtherProject3.SelectedIndex
                cnt = 8
                ' The detail load depends only on the project id, not on the column. Two combos
                ' naming the same project pass the same id here.
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' Fourth other combo, slot 9.
            If ComboBoxOtherProject4.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxOtherProject4.SelectedIndex
                cnt = 9
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If

            ' Last column block. Slot 10 is the highest value cnt takes.
            If ComboBoxOtherProject5.SelectedIndex >= 0 Then
                Dim idx As Integer = ComboBoxOtherProject5.SelectedIndex
                cnt = 10
                Fill_Consolidated_Detail(project_id_array(idx))
                Select Case idx
                    Case 0
                        ProcessData_Project1(cnt)
                        ProcessData_Project1_Last(cnt)
                    Case 1
                        ProcessData_Project2(cnt)
                        ProcessData_Project2_Last(cnt)
                    Case 2
                        ProcessData_Project3(cnt)
                        ProcessData_Project3_Last(cnt)
                    Case 3
                        ProcessData_Project4(cnt)
                        ProcessData_Project4_Last(cnt)
                    Case 4
                        ProcessData_Project5(cnt)
                        ProcessData_Project5_Last(cnt)
                    Case 5
                        ProcessData_Project6(cnt)
                        ProcessData_Project6_Last(cnt)
                    Case 6
                        ProcessData_Project7(cnt)
                        ProcessData_Project7_Last(cnt)
                    Case 7
                        ProcessData_Project8(cnt)
                        ProcessData_Project8_Last(cnt)
                    Case 8
                        ProcessData_Project9(cnt)
                        ProcessData_Project9_Last(cnt)
                    Case 9
                        ProcessData_Project10(cnt)
                        ProcessData_Project10_Last(cnt)
                End Select
            End If


            ' The instance created by New is replaced straight away by the one GetCompanyInfo
            ' returns.
            Dim ci As New COMPANY_INFO
            ' Only address_street, address_town and address_city are read from it below.
            ci = GetCompanyInfo()

            ' Company and project names come from the session globals. The three address lines
            ' come from GetCompanyInfo.
            Dim CompanyNamep As New ReportParameter("CompanyName", gsCompanyName)
            ' Built here but applied only near the end, with the company and address parameters.
            ' Constructing a ReportParameter passes nothing to the viewer.
            Dim ProjectNamep As New ReportParameter("ProjectName", gsProjectName)

            ' Street, town and city become address1, address2 and address3, in that order.
            Dim address1p As New ReportParameter("address1", ci.address_street)
            Dim address2p As New ReportParameter("address2", ci.address_town)
            Dim address3p As New ReportParameter("address3", ci.address_city)
            ' The document date uses the full month name, also from the current culture.
            Dim Doc_Datep As New ReportParameter("Doc_Date", Format(EndMonthDate_Report, "MMMM dd, yyyy"))

            ' num is reset to 0 before each combo so an empty combo reports 0 instead of the
            ' previous column's figure. Keep this reset if the blocks are reordered or copied.
            Dim num As Decimal = 0

            ' Per-column values are read from arrays indexed by the combo's SelectedIndex, that is
            ' by project position, not by column. If the same project is picked in two combos,
            ' both columns show the same array entry.
            If ComboBoxProject1.SelectedIndex > -1 Then
                ' Example: with ComboBoxProject1 on index 4, netsurplus1 receives
                ' ProjectNetSurplus(4), whichever column that project's routines were given.
                num = ProjectNetSurplus(ComboBoxProject1.SelectedIndex)
            End If
            ' ReportParameter takes its value as text, so the Decimal is converted using the
            ' current culture. Under a comma-decimal culture, 1234.5 is passed as "1234,5". Every
            ' parameter name used in this method must be defined in the embedded report, or
            ' SetParameters throws and the Catch below ends the run.
            Dim netsurplus1p As New ReportParameter("netsurplus1", num)
            ' Each call sends one parameter. Values set by earlier calls stay in place, so the
            ' long run of single calls builds up the full set.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus1p})

            num = 0

            ' Position 2 reads the second main combo. Every per-column figure below repeats the
            ' same order: main combos 1 to 5, then other combos 1 to 5.
            If ComboBoxProject2.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxProject2.SelectedIndex)
            End If
            Dim netsurplus2p As New ReportParameter("netsurplus2", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus2p})

            num = 0

            If ComboBoxProject3.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxProject3.SelectedIndex)
            End If
            Dim netsurplus3p As New ReportParameter("netsurplus3", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus3p})

            num = 0

            If ComboBoxProject4.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxProject4.SelectedIndex)
            End If
            Dim netsurplus4p As New ReportParameter("netsurplus4", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus4p})

            num = 0

            If ComboBoxProject5.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxProject5.SelectedIndex)
            End If
            Dim netsurplus5p As New ReportParameter("netsurplus5", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus5p})

            num = 0

            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                ' The other-project figures take positions 6 to 10, in the same combo order as the
                ' slots above.
                num = ProjectNetSurplus(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim netsurplus6p As New ReportParameter("netsurplus6", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus6p})

            num = 0

            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim netsurplus7p As New ReportParameter("netsurplus7", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus7p})

            num = 0

            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim netsurplus8p As New ReportParameter("netsurplus8", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus8p})

            num = 0

            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                num = ProjectNetSurplus(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim netsurplus9p As New ReportParameter("netsurplus9", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus9p})

            num = 0

            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                ' Last per-column net surplus. It reads the fifth other combo.
                num = ProjectNetSurplus(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim netsurplus10p As New ReportParameter("netsurplus10", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus10p})

            ' Group totals are passed as they stand after all columns are processed. Main and
            ' other groups are reported separately, each for the current and the last year.
            Dim netsurplus_totalp As New ReportParameter("netsurplus_total", ProjectNetSurplus_Total)
            ' This method only zeroes this total and never adds to it. Any nonzero value comes
            ' from the routines called between the reset and here.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus_totalp})

            ' The variable name and the parameter name differ here. The report sees only
            ' netsurplus_total_other.
            Dim OtherExpenseTotalp As New ReportParameter("netsurplus_total_other", ProjectNetSurplus_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {OtherExpenseTotalp})

            ' For last year only the main and other group totals are sent. No per-column last-year
            ' parameters are passed in this method.
            Dim netsurplus_totalp_last As New ReportParameter("netsurplus_total_last", ProjectNetSurplus_Last_Total)
            ' Main-group last-year total, after the two current-year totals.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netsurplus_totalp_last})

            Dim OtherExpenseTotalp_last As New ReportParameter("netsurplus_total_last_other", ProjectNetSurplus_Last_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {OtherExpenseTotalp_last})

            ' The percent box holds a whole percentage and the report receives a fraction: 10
            ' becomes 0.1.
            Dim grfpercentp As New ReportParameter("grf_percent", Convert.ToDouble(NumericUpDownGRFPercent.Value) * 0.01)
            ' The Decimal from the box is converted to Double before the multiply, so the report
            ' receives a Double product as text rather than an exact decimal.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfpercentp})

            num = 0

            If ComboBoxProject1.SelectedIndex > -1 Then
                ' Per-column GRF amounts also use the combo's index. With both ComboBoxProject1
                ' and ComboBoxOtherProject1 on index 0, grf_amount1 and grf_amount6 carry the same
                ' value.
                num = GRF_Current_YTD_Balance(ComboBoxProject1.SelectedIndex)
            End If
            Dim grfamount1p As New ReportParameter("grf_amount1", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount1p})

            num = 0

            If ComboBoxProject2.SelectedIndex > -1 Then
                ' Position 2 of the GRF row, from the second main combo.
                num = GRF_Current_YTD_Balance(ComboBoxProject2.SelectedIndex)
            End If
            Dim grfamount2p As New ReportParameter("grf_amount2", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount2p})

            num = 0

            If ComboBoxProject3.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxProject3.SelectedIndex)
            End If
            Dim grfamount3p As New ReportParameter("grf_amount3", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount3p})

            num = 0

            If ComboBoxProject4.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxProject4.SelectedIndex)
            End If
            Dim grfamount4p As New ReportParameter("grf_amount4", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount4p})

            num = 0

            If ComboBoxProject5.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxProject5.SelectedIndex)
            End If
            Dim grfamount5p As New ReportParameter("grf_amount5", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount5p})

            num = 0

            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                ' The other-group GRF amounts start here, at position 6.
                num = GRF_Current_YTD_Balance(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim grfamount6p As New ReportParameter("grf_amount6", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount6p})

            num = 0

            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim grfamount7p As New ReportParameter("grf_amount7", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount7p})

            num = 0

            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim grfamount8p As New ReportParameter("grf_amount8", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount8p})

            num = 0

            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim grfamount9p As New ReportParameter("grf_amount9", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount9p})

            num = 0

            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                num = GRF_Current_YTD_Balance(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim grfamount10p As New ReportParameter("grf_amount10", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grfamount10p})


            ' The four GRF totals follow in this order: main current, other current, main last,
            ' other last. Net surplus uses the same order.
            Dim grftotalp As New ReportParameter("grf_total", GRF_Current_YTD_Balance_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grftotalp})

            Dim grftotalp_other As New ReportParameter("grf_total_other", GRF_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grftotalp_other})

            Dim grftotalp_last As New ReportParameter("grf_total_last", GRF_Current_YTD_Balance_Last_Total)
            ' Main-group last-year GRF total.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grftotalp_last})

            Dim grftotalp_last_other As New ReportParameter("grf_total_last_other", GRF_Last_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {grftotalp_last_other})

            num = 0

            If ComboBoxProject1.SelectedIndex > -1 Then
                ' Net after GRF is read as stored. This method does not compute it from the net
                ' surplus and GRF figures.
                num = NetAfterGRF(ComboBoxProject1.SelectedIndex)
            End If
            Dim netaftergrf1p As New ReportParameter("netaftergrf1", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf1p})

            num = 0

            If ComboBoxProject2.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxProject2.SelectedIndex)
            End If
            Dim netaftergrf2p As New ReportParameter("netaftergrf2", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf2p})

            num = 0

            If ComboBoxProject3.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxProject3.SelectedIndex)
            End If
            Dim netaftergrf3p As New ReportParameter("netaftergrf3", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf3p})

            num = 0

            If ComboBoxProject4.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxProject4.SelectedIndex)
            End If
            Dim netaftergrf4p As New ReportParameter("netaftergrf4", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf4p})

            num = 0

            If ComboBoxProject5.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxProject5.SelectedIndex)
            End If
            Dim netaftergrf5p As New ReportParameter("netaftergrf5", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf5p})

            num = 0

            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                ' Position 6 of the net-after-GRF row, from the first other combo.
                num = NetAfterGRF(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim netaftergrf6p As New ReportParameter("netaftergrf6", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf6p})

            num = 0

            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim netaftergrf7p As New ReportParameter("netaftergrf7", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf7p})

            num = 0

            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim netaftergrf8p As New ReportParameter("netaftergrf8", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf8p})

            num = 0

            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim netaftergrf9p As New ReportParameter("netaftergrf9", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf9p})

            num = 0

            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                num = NetAfterGRF(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim netaftergrf10p As New ReportParameter("netaftergrf10", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf10p})

            ' The four net-after-GRF totals follow, in the same main-other, current-last order as
            ' the rows above.
            Dim netaftergrf_totalp As New ReportParameter("netaftergrf_total", NetAfterGRF_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf_totalp})

            Dim netaftergrf_totalp_other As New ReportParameter("netaftergrf_total_other", NetAfterGRF_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf_totalp_other})

            Dim netaftergrf_totalp_last As New ReportParameter("netaftergrf_total_last", NetAfterGRF_Last_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf_totalp_last})

            Dim netaftergrf_totalp_last_other As New ReportParameter("netaftergrf_total_last_other", NetAfterGRF_Last_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netaftergrf_totalp_last_other})

            ' Same pattern as num, with its own variable. It is reset to 0 before each combo for
            ' the same reason.
            Dim dnum As Decimal = 0

            If ComboBoxProject1.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxProject1.SelectedIndex)
            End If
            ' dnum is a Decimal, like num. Using a separate variable does not change the value
            ' passed.
            Dim unrealized1p As New ReportParameter("unrealized1", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized1p})

            dnum = 0

            If ComboBoxProject2.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxProject2.SelectedIndex)
            End If
            Dim unrealized2p As New ReportParameter("unrealized2", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized2p})

            dnum = 0

            If ComboBoxProject3.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxProject3.SelectedIndex)
            End If
            Dim unrealized3p As New ReportParameter("unrealized3", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized3p})

            dnum = 0

            If ComboBoxProject4.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxProject4.SelectedIndex)
            End If
            Dim unrealized4p As New ReportParameter("unrealized4", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized4p})

            dnum = 0

            If ComboBoxProject5.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxProject5.SelectedIndex)
            End If
            Dim unrealized5p As New ReportParameter("unrealized5", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized5p})

            dnum = 0

            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                ' Position 6 of the unrealized row, from the first other combo.
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim unrealized6p As New ReportParameter("unrealized6", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized6p})

            dnum = 0

            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim unrealized7p As New ReportParameter("unrealized7", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized7p})

            dnum = 0

            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim unrealized8p As New ReportParameter("unrealized8", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized8p})

            dnum = 0

            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim unrealized9p As New ReportParameter("unrealized9", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized9p})

            dnum = 0

            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                dnum = Net_Unrealized_Current_YTD_Balance(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim unrealized10p As New ReportParameter("unrealized10", dnum)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized10p})

            ' The main-group total here is Net_Unrealized_Current_YTD_Balance_Total and the
            ' other-group one is Net_Unrealized_Total_Other. The names differ, but the two form a
            ' pair like the totals above.
            Dim unrealized_totalp As New ReportParameter("unrealized_total", Net_Unrealized_Current_YTD_Balance_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized_totalp})

            Dim unrealized_totalp_other As New ReportParameter("unrealized_total_other", Net_Unrealized_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized_totalp_other})

            ' Main-group last-year unrealized total.
            Dim unrealized_totalp_last As New ReportParameter("unrealized_total_last", Net_Unrealized_Current_YTD_Balance_Last_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized_totalp_last})

            Dim unrealized_totalp_last_other As New ReportParameter("unrealized_total_last_other", Net_Unrealized_Last_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {unrealized_totalp_last_other})

            num = 0

            If ComboBoxProject1.SelectedIndex > -1 Then
                ' Net after unrealized is also read as stored. This method computes nothing from
                ' the unrealized amount.
                num = NetAfterUnrealized(ComboBoxProject1.SelectedIndex)
            End If
            Dim netafterunrealized1p As New ReportParameter("netafterunrealized1", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized1p})

            num = 0

            If ComboBoxProject2.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxProject2.SelectedIndex)
            End If
            Dim netafterunrealized2p As New ReportParameter("netafterunrealized2", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized2p})

            num = 0

            If ComboBoxProject3.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxProject3.SelectedIndex)
            End If
            Dim netafterunrealized3p As New ReportParameter("netafterunrealized3", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized3p})

            num = 0

            If ComboBoxProject4.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxProject4.SelectedIndex)
            End If
            Dim netafterunrealized4p As New ReportParameter("netafterunrealized4", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized4p})

            num = 0

            If ComboBoxProject5.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxProject5.SelectedIndex)
            End If
            Dim netafterunrealized5p As New ReportParameter("netafterunrealized5", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized5p})

            num = 0

            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                ' Position 6 of the net-after-unrealized row.
                num = NetAfterUnrealized(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim netafterunrealized6p As New ReportParameter("netafterunrealized6", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized6p})

            num = 0

            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim netafterunrealized7p As New ReportParameter("netafterunrealized7", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized7p})

            num = 0

            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim netafterunrealized8p As New ReportParameter("netafterunrealized8", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized8p})

            num = 0

            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim netafterunrealized9p As New ReportParameter("netafterunrealized9", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized9p})

            num = 0

            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                num = NetAfterUnrealized(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim netafterunrealized10p As New ReportParameter("netafterunrealized10", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized10p})

            ' The four net-after-unrealized totals, in the usual order: main current, other
            ' current, main last, other last.
            Dim netafterunrealized_totalp As New ReportParameter("netafterunrealized_total", NetAfterUnrealized_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized_totalp})

            Dim netafterunrealized_totalp_other As New ReportParameter("netafterunrealized_total_other", NetAfterUnrealized_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized_totalp_other})

            Dim netafterunrealized_totalp_last As New ReportParameter("netafterunrealized_total_last", NetAfterUnrealized_Last_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized_totalp_last})

            Dim netafterunrealized_totalp_last_other As New ReportParameter("netafterunrealized_total_last_other", NetAfterUnrealized_Last_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {netafterunrealized_totalp_last_other})

            num = 0

            If ComboBoxProject1.SelectedIndex > -1 Then
                ' Annualized figures are read as stored. This method does not scale them by
                ' NumberOfMonths, which reaches the report only as a count.
                num = Annualized(ComboBoxProject1.SelectedIndex)
            End If
            Dim annualized1p As New ReportParameter("annualized1", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized1p})

            num = 0

            If ComboBoxProject2.SelectedIndex > -1 Then
                num = Annualized(ComboBoxProject2.SelectedIndex)
            End If
            Dim annualized2p As New ReportParameter("annualized2", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized2p})

            num = 0

            If ComboBoxProject3.SelectedIndex > -1 Then
                num = Annualized(ComboBoxProject3.SelectedIndex)
            End If
            Dim annualized3p As New ReportParameter("annualized3", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized3p})

            num = 0

            If ComboBoxProject4.SelectedIndex > -1 Then
                num = Annualized(ComboBoxProject4.SelectedIndex)
            End If
            Dim annualized4p As New ReportParameter("annualized4", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized4p})

            num = 0

            If ComboBoxProject5.SelectedIndex > -1 Then
                num = Annualized(ComboBoxProject5.SelectedIndex)
            End If
            Dim annualized5p As New ReportParameter("annualized5", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized5p})

            num = 0

            If ComboBoxOtherProject1.SelectedIndex > -1 Then
                ' Position 6 of the annualized row, from the first other combo.
                num = Annualized(ComboBoxOtherProject1.SelectedIndex)
            End If
            Dim annualized6p As New ReportParameter("annualized6", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized6p})

            num = 0

            If ComboBoxOtherProject2.SelectedIndex > -1 Then
                num = Annualized(ComboBoxOtherProject2.SelectedIndex)
            End If
            Dim annualized7p As New ReportParameter("annualized7", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized7p})

            num = 0

            If ComboBoxOtherProject3.SelectedIndex > -1 Then
                num = Annualized(ComboBoxOtherProject3.SelectedIndex)
            End If
            Dim annualized8p As New ReportParameter("annualized8", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized8p})

            num = 0

            If ComboBoxOtherProject4.SelectedIndex > -1 Then
                num = Annualized(ComboBoxOtherProject4.SelectedIndex)
            End If
            Dim annualized9p As New ReportParameter("annualized9", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized9p})

            num = 0

            If ComboBoxOtherProject5.SelectedIndex > -1 Then
                num = Annualized(ComboBoxOtherProject5.SelectedIndex)
            End If
            Dim annualized10p As New ReportParameter("annualized10", num)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized10p})

            ' The last set of four totals, in the same order as the groups above.
            Dim annualized_totalp As New ReportParameter("annualized_total", Annualized_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized_totalp})

            Dim annualized_totalp_other As New ReportParameter("annualized_total_other", Annualized_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized_totalp_other})

            Dim annualized_totalp_last As New ReportParameter("annualized_total_last", Annualized_Last_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized_totalp_last})

            Dim annualized_totalp_last_other As New ReportParameter("annualized_total_last_other", Annualized_Last_Total_Other)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {annualized_totalp_last_other})

            ' The font name, not a style, is passed under the parameter name printing_font_style.
            ' The report has to read the name from that parameter.
            Dim printing_font_sizep As New ReportParameter("printing_font_size", printing_para.font_size)
            Dim printing_font_stylep As New ReportParameter("printing_font_style", printing_para.font_name)

            ' sn stays Nothing unless one of the branches below assigns it.
            Dim sn As String = Nothing
            ' Holds the stored TIN exactly as returned, before any substitution.
            Dim result As String = Nothing

            ' In Visual Basic, comparing a String to Nothing with = is also true for an empty
            ' string. So an empty stored TIN takes the first branch as well.
            result = GetVariableValues("tin")
            If result = Nothing Then
                ' When no TIN is found, "-" is saved as the stored TIN and this run passes an
                ' empty string. If the save fails, a message is shown and sn stays Nothing for
                ' this run.
                If SetVariableValues("tin", "-") = False Then
                    ' The run carries on after this message. The report is still built, with the
                    ' tin parameter given Nothing.
                    MsgBox("Project variable save failed.")
                Else
                    sn = ""
                End If
            Else
                ' With nothing stored and a successful save, the first run passes an empty TIN. A
                ' second run then reads "-" back and passes "-".
                sn = result
            End If

            Dim tinp As New ReportParameter("tin", sn)

            ' The product name is passed under the parameter name program_version.
            Dim program_version As New ReportParameter("program_version", gsProductName)
            ' gsUser and gsProductName come from session globals. Neither is checked for a value
            ' here.
            Dim user As New ReportParameter("user_name", gsUser)
            ' The TIN, product name and user are applied before the currency symbol and the
            ' company block. The order of these calls does not change what the report shows; it
            ' only decides which call fails first if a name is missing from the report.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {tinp})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {program_version})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {user})

            Dim cur As String = CultureInfo.CurrentCulture.Name

            'get currency symbol
            Dim sSymbol As String = NumberFormatInfo.CurrentInfo.CurrencySymbol

            ' The current culture's currency symbol, such as "$" under en-US, is passed on its
            ' own. The amounts were sent as plain numbers without it.
            Dim currency_symbolp As New ReportParameter("currency_symbol", sSymbol)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {currency_symbolp})
            ' The company, project and address parameters built earlier are applied only now.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {CompanyNamep})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ProjectNamep})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {address1p})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {address2p})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {address3p})
            ' Doc_Date, built early from EndMonthDate_Report, is the last of this group to be
            ' applied.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {Doc_Datep})

            ' Signatories are read under the same "FINANCIAL CONDITION" key used for the printing
            ' settings at the start.
            signatories_para = GetSignatoriesValues("FINANCIAL CONDITION")

            ' Each of the three signatories supplies a head, a name and a position. These go out
            ' as signatories_headN, signatories_nameN and signatories_positionN.
            Dim signatories_head1 As New ReportParameter("signatories_head1", signatories_para.signature_head1)
            Dim signatories_name1 As New ReportParameter("signatories_name1", signatories_para.signature_name1)
            Dim signatories_position1 As New ReportParameter("signatories_position1", signatories_para.signature_position1)

            Dim signatories_head2 As New ReportParameter("signatories_head2", signatories_para.signature_head2)
            Dim signatories_name2 As New ReportParameter("signatories_name2", signatories_para.signature_name2)
            Dim signatories_position2 As New ReportParameter("signatories_position2", signatories_para.signature_position2)

            Dim signatories_head3 As New ReportParameter("signatories_head3", signatories_para.signature_head3)
            Dim signatories_name3 As New ReportParameter("signatories_name3", signatories_para.signature_name3)
            Dim signatories_position3 As New ReportParameter("signatories_position3", signatories_para.signature_position3)

            ' Applied in signatory order, all three fields of one signatory before the next.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_head1})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_name1})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_position1})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_head2})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_name2})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_position2})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_head3})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_name3})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {signatories_position3})

            ' The font parameters built before the TIN lookup are applied only here.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_sizep})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {printing_font_stylep})

            ' Headers are taken by position 0 to 9, without reference to the combo selections in
            ' this method. Positions 0 to 4 feed the main columns and 5 to 9 the other columns.
            Dim header_project1p As New ReportParameter("header_project1", ProjectNameHeader(0))
            ' Example: with index 7 picked in ComboBoxProject1, netsurplus1 reads
            ' ProjectNetSurplus(7), while header_project1 still reads ProjectNameHeader(0).
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project1p})

            Dim header_project2p As New ReportParameter("header_project2", ProjectNameHeader(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project2p})

            Dim header_project3p As New ReportParameter("header_project3", ProjectNameHeader(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project3p})

            Dim header_project4p As New ReportParameter("header_project4", ProjectNameHeader(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project4p})

            Dim header_project5p As New ReportParameter("header_project5", ProjectNameHeader(4))
            ' Last main-group header. The two dates that follow belong to the main group.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project5p})

            ' Column dates show the month abbreviation and four-digit year, with month names taken
            ' from the current culture. The same two dates are passed again for the other-project
            ' group below.
            Dim project_current_year_datep As New ReportParameter("project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy"))
            ' Uses the same EndMonthDate_Report as Doc_Date, shortened to the abbreviated month
            ' and year. Under an English culture, a September date gives "Sep-" followed by the
            ' year.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_current_year_datep})

            ' This method never sets LastYearMonthDate_Report, so it must already hold the
            ' comparison date.
            Dim project_last_year_datep As New ReportParameter("project_last_year_date", Format(LastYearMonthDate_Report, "MMM-yyyy"))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_last_year_datep})

            ' The other-group headers read positions 5 to 9.
            Dim header_project6p As New ReportParameter("header_project6", ProjectNameHeader(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project6p})

            Dim header_project7p As New ReportParameter("header_project7", ProjectNameHeader(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project7p})

            Dim header_project8p As New ReportParameter("header_project8", ProjectNameHeader(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project8p})

            Dim header_project9p As New ReportParameter("header_project9", ProjectNameHeader(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project9p})

            Dim header_project10p As New ReportParameter("header_project10", ProjectNameHeader(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {header_project10p})

            ' Built from the same two dates as the main-group parameters, so both groups show
            ' identical period labels.
            Dim other_project_current_year_datep As New ReportParameter("other_project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy"))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {other_project_current_year_datep})

            Dim other_project_last_year_datep As New ReportParameter("other_project_last_year_date", Format(LastYearMonthDate_Report, "MMM-yyyy"))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {other_project_last_year_datep})

            ' Inclusion flags are passed by position 0 to 9, like the headers, one per report
            ' column.
            Dim project_included1p As New ReportParameter("project_included1", Project_Included(0))
            ' Inclusion values are passed as they stand. No combo is checked here to decide
            ' inclusion.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included1p})

            Dim project_included2p As New ReportParameter("project_included2", Project_Included(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included2p})

            Dim project_included3p As New ReportParameter("project_included3", Project_Included(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included3p})

            Dim project_included4p As New ReportParameter("project_included4", Project_Included(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included4p})

            Dim project_included5p As New ReportParameter("project_included5", Project_Included(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included5p})

            Dim project_included6p As New ReportParameter("project_included6", Project_Included(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included6p})

            Dim project_included7p As New ReportParameter("project_included7", Project_Included(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included7p})

            Dim project_included8p As New ReportParameter("project_included8", Project_Included(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included8p})

            Dim project_included9p As New ReportParameter("project_included9", Project_Included(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included9p})

            Dim project_included10p As New ReportParameter("project_included10", Project_Included(9))
            ' Last inclusion flag, from position 9, for column 10.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {project_included10p})

            ' Passed as text, so 9 months is sent as "9".
            Dim NumberOfMonthsp As New ReportParameter("numberofmonths", NumberOfMonths.ToString)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {NumberOfMonthsp})

            ' SpellNumber receives the month count, 1 to 12. ToUpper then applies the current
            ' culture's casing rules.
            Dim Numberofmonths_inword As String = SpellNumber(NumberOfMonths)
            ' The spelled-out month count is upper-cased before it reaches the report.
            Dim NumberOfMonths_inwordp As New ReportParameter("numberofmonths_inword", Numberofmonths_inword.ToUpper)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {NumberOfMonths_inwordp})

            ' Shows the viewer's progress indicator while the report is processed.
            ReportViewer1.ShowProgress = True
            ' A fresh data source is created on each run. The Clear at the start removed the one
            ' added by the previous run.
            Dim rds As New ReportDataSource()
            ' This name must match the dataset name in the embedded report definition. If it does
            ' not, the report fails with a missing data source error. The table is bound only
            ' after all parameters are set.
            rds.Name = "dsBalanceSheetConsolidated_BalanceSheet"
            ' This method does not build the table. It must exist in myDataSetProcessed by this
            ' point, filled by the steps above.
            rds.Value = myDataSetProcessed.Tables("BalanceSheet")
            ' Added after every parameter is set and before the rendering call.
            ReportViewer1.LocalReport.DataSources.Add(rds)
            ' Normal mode shows the report as a continuous page rather than as a print layout
            ' preview.
            ReportViewer1.SetDisplayMode(DisplayMode.Normal)
            ' Percent zoom uses the viewer's ZoomPercent, which this method leaves unchanged.
            ReportViewer1.ZoomMode = ZoomMode.Percent

            ' Lets the form repaint before the viewer starts rendering.
            Application.DoEvents()
            ' In the WinForms viewer this call starts report processing and returns. Errors raised
            ' during rendering appear in the viewer, not in the Catch below, and the Finally can
            ' restore the cursor before rendering ends.
            ReportViewer1.RefreshReport()

        Catch ex As Exception
            ' Only the message is shown. A step that throws before RefreshReport skips the
            ' rendering call, and the parameters already set stay in the viewer.
            MsgBox(ex.Message)
        Finally

            ' Runs on both success and failure, so an error never leaves the wait cursor showing.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
