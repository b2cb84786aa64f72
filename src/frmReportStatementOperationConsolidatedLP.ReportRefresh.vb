' Rebuilds the form's local report: it loads an embedded report definition, gathers figures for up
' to ten project slots for the current period and for a comparative "_Last" period, and hands
' everything to the viewer as named parameters plus one bound table. RefreshReport is the single
' entry point here, and it drives helper routines of the same partial class in a fixed order:
' project setup, data fill, per-slot unrealized balances, per-slot processing, and then the same
' steps again for the last period. The per-slot arrays and running totals are form-level state
' shared with those helpers. They are zeroed at the start of each refresh and only read back once
' every helper has run. Any exception stops the build and is shown in a message box.
Imports Microsoft.Reporting.WinForms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports System.Management
Imports MySql.Data.MySqlClient
Imports PririBex.ModuleStructures
Imports System.Globalization

Partial Public Class frmReportStatementOperationConsolidatedLP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole refresh in one Try block. The viewer is reset first and rendered last, so the
    ''' report definition, parameters and data source are all in place before RefreshReport is
    ''' called. Two fixed patterns recur: a loop over slots 0 to 9 that acts only where
    ''' Project_Included is True, and a run of parameters whose names are numbered from 1, so slot
    ''' index 0 becomes "...1" and slot index 9 becomes "...10".
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Dim companyinfo As COMPANY_INFO

            Dim ds_company_name_param As ReportParameter
            Dim ds_project_name_param As ReportParameter
            Dim ds_address1_param As ReportParameter
            Dim ds_address2_param As ReportParameter
            Dim ds_address3_param As ReportParameter
            Dim ds_user_name_param As ReportParameter
            Dim ds_signatories_head1_param As ReportParameter
            Dim ds_signatories_name1_param As ReportParameter
            Dim ds_signatories_position1_param As ReportParameter
            Dim ds_signatories_head2_param As ReportParameter
            Dim ds_signatories_name2_param As ReportParameter
            Dim ds_signatories_position2_param As ReportParameter
            Dim ds_signatories_head3_param As ReportParameter
            Dim ds_signatories_name3_param As ReportParameter
            Dim ds_signatories_position3_param As ReportParameter
            Dim ds_printing_font_style_param As ReportParameter
            Dim ds_printing_font_size_param As ReportParameter
            Dim ds_currency_symbol_param As ReportParameter
            Dim ds_time_param As ReportParameter

            Dim ds_grf_percentage_param As ReportParameter
            Dim ds_netsurplus_total_param As ReportParameter
            Dim ds_grf_total_param As ReportParameter
            Dim ds_netsurplus_after_grf_total_param As ReportParameter
            Dim ds_unrealized_total_param As ReportParameter
            Dim ds_netsurplus_after_unrealized_total_param As ReportParameter
            Dim ds_annualized_net_total_param As ReportParameter

            Dim ds_grf_param(9) As ReportParameter
            Dim ds_unrealized_param(9) As ReportParameter
            Dim ds_netsurplus_after_unrealized_param(9) As ReportParameter
            Dim ds_netsurplus_after_grf_param(9) As ReportParameter
            Dim ds_netsurplus_param(9) As ReportParameter
            Dim ds_annualized_net_param(9) As ReportParameter

            Dim ds_project_included_param(9) As ReportParameter
            Dim ds_project_program_header_param(9) As ReportParameter
            Dim ds_netsurplus_total_last_param As ReportParameter
            Dim ds_grf_total_last_param As ReportParameter
            Dim ds_netsurplus_after_grf_total_last_param As ReportParameter
            Dim ds_unrealized_total_last_param As ReportParameter
            Dim ds_netsurplus_after_unrealized_total_last_param As ReportParameter
            Dim ds_annualized_net_total_last_param As ReportParameter

            Dim ds_tin_param As ReportParameter
            Dim ds_version_param As ReportParameter
            ' Application.DoEvents lets the wait cursor paint before the long, blocking work below
            ' begins.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Reset drops the previous report definition and its parameter values, and clearing
            ' DataSources stops the Add near the end from leaving a second
            ' "dsBalanceSheetConsolidated_BalanceSheet" source behind after a repeated refresh.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()

            ReportViewer1.LocalReport.DisplayName = "Statement of Income and Expenses Consolidated Report"
            ' The resource name must match the .rdlc compiled into the assembly. Every parameter
            ' name passed to SetParameters below must be defined in that report, or LocalReport
            ' throws and the Catch block shows the message instead of the report.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportStatementOperationConsolidatedLP.rdlc"
            ' Allows image items in the report definition to load images from outside the report
            ' itself.
            ReportViewer1.LocalReport.EnableExternalImages = True

            ' The font size and font name set near the end come from the record fetched here with
            ' these two keys.
            printing_para = GetPrintingValues("FINANCIAL CONDITION", "BALANCE SHEET")

            ' The totals are form-level and persist between refreshes, so they are set back to
            ' zero before the steps below fill or add to them. Without this, a second refresh
            ' would add onto the first. The unrealized totals are summed right here in this
            ' method; the other totals are only read back after the ProcessData calls.
            NetSurplusTotal = 0
            GRF_Current_YTD_Balance_Total = 0
            Net_Unrealized_Current_YTD_Balance_Total = 0
            NetSurplus_After_GRF_Total = 0
            NetSurplus_After_Unrealized_Total = 0
            Annualized_Net_Total = 0

            ' These are the comparative-period totals, reset for the same reason. Only totals for
            ' the last period are sent to the report, not per-slot last values.
            NetSurplusTotal_Last = 0
            GRF_Current_YTD_Balance_Total_Last = 0
            Net_Unrealized_Current_YTD_Balance_Total_Last = 0
            NetSurplus_After_GRF_Total_Last = 0
            NetSurplus_After_Unrealized_Total_Last = 0
            Annualized_Net_Total_Last = 0

            ' Only the two GRF arrays are zeroed slot by slot here. The unrealized arrays are
            ' written in the loops below, and only for included slots.
            For index = 0 To 9
                GRF_Current_YTD_Balance(index) = 0
                GRF_Current_YTD_Balance_Last(index) = 0
            Next

            ' The loops below read Project_Included, Unrealized and project_id_array, so these two
            ' calls must come before them.
            Fill_Project()
            Get_Project_Values()

            ' The current-period fill runs before the unrealized lookups and before the per-slot
            ' processing below.
            FillData()

            ' Looks up each included slot's net unrealized balance and adds it to the running
            ' total. For example, with slots 0 and 2 included, Unrealized(0) non-empty and
            ' returning 1500, and Unrealized(2) empty, slot 0 gets 1500, slot 2 gets 0, and the
            ' total is 1500.
            For index = 0 To 9
                If Project_Included(index) = True Then
                    ' In Visual Basic a Nothing string compares equal to "", so a slot whose
                    ' Unrealized value is Nothing takes the Else branch and gets 0.
                    If Unrealized(index) <> "" Then
                        Net_Unrealized_Current_YTD_Balance(index) = Get_Net_Unrealized_Balance(project_id_array(index), Unrealized(index))
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(index)
                    Else
                        Net_Unrealized_Current_YTD_Balance(index) = 0
                    End If
                End If
            Next index

            ' The binding source points at the processed BalanceSheet table before the per-slot
            ' routines run. The same table is bound to the report at the end.
            myBindingSourceToDate.DataSource = myDataSetProcessed.BalanceSheet

            For index = 0 To 9
                If Project_Included(index) = True Then

                    ' Each slot index has its own routine: index 0 calls ProcessData, and index n
                    ' calls ProcessData(n+1). Adding an eleventh slot would need larger arrays,
                    ' another Case, and new numbered parameter names in both this method and the
                    ' report.
                    Select Case index
                        Case 0
                            ProcessData()
                        Case 1
                            ProcessData2()
                        Case 2
                            ProcessData3()
                        Case 3
                            ProcessData4()
                        Case 4
                            ProcessData5()
                        Case 5
                            ProcessData6()
                        Case 6
                            ProcessData7()
                        Case 7
                            ProcessData8()
                        Case 8
                            ProcessData9()
                        Case 9
                            ProcessData10()

                    End Select
                End If
            Next index

            ' The comparative period is filled only after all current-period processing has
            ' finished, and it then repeats the same two-loop pattern with the "_Last" helpers and
            ' fields.
            FillData_Last()

            ' Mirrors the current-period unrealized loop. It uses Get_Net_Unrealized_Balance_Last
            ' and adds into Net_Unrealized_Current_YTD_Balance_Total_Last, which was zeroed above.
            For index = 0 To 9
                If Project_Included(index) = True Then
                    If Unrealized(index) <> "" Then
                        Net_Unrealized_Current_YTD_Balance_Last(index) = Get_Net_Unrealized_Balance_Last(project_id_array(index), Unrealized(index))
                        Net_Unrealized_Current_YTD_Balance_Total_Last = Net_Unrealized_Current_YTD_Balance_Total_Last + Net_Unrealized_Current_YTD_Balance_Last(index)
                    Else
                        Net_Unrealized_Current_YTD_Balance_Last(index) = 0
                    End If
                End If
            Next index

            ' Uses the same index-to-routine mapping as the current-period Select, with the
            ' "_Last" variants.
            For index = 0 To 9
                If Project_Included(index) = True Then

                    Select Case index
                        Case 0
                            ProcessData_Last()
                        Case 1
                            ProcessData2_Last()
                        Case 2
                            ProcessData3_Last()
                        Case 3
                            ProcessData4_Last()
                        Case 4
                            ProcessData5_Last()
                        Case 5
                            ProcessData6_Last()
                        Case 6
                            ProcessData7_Last()
                        Case 7
                            ProcessData8_Last()
                        Case 8
                            ProcessData9_Last()
                        Case 9
                            ProcessData10_Last()
                    End Select
                End If
            Next index

            companyinfo = New COMPANY_INFO
            ' Street, town and city from this record become the address1 to address3 parameters.
            companyinfo = GetCompanyInfo()

            ' Company and project names come from the globals gsCompanyName and gsProjectName, not
            ' from the company record.
            ds_company_name_param = New ReportParameter("CompanyName", gsCompanyName)
            ds_project_name_param = New ReportParameter("ProjectName", gsProjectName)
            ds_address1_param = New ReportParameter("address1", companyinfo.address_street)
            ds_address2_param = New ReportParameter("address2", companyinfo.address_town)
            ds_address3_param = New ReportParameter("address3", companyinfo.address_city)

            ' The format gives the full month name in the current culture, then a two-digit day
            ' and a four-digit year, joined by hyphens.
            ds_time_param = New ReportParameter("Doc_Date", Format(DateTimePicker1.Value, "MMMM-dd-yyyy"))

            ' Each SetParameters call passes a one-element array. LocalReport keeps values set by
            ' earlier calls, so the parameters build up one at a time. These ten net-surplus
            ' values are followed by their total.
            ds_netsurplus_param(0) = New ReportParameter("netsurplus1", NetSurplus(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(0)})
            ds_netsurplus_param(1) = New ReportParameter("netsurplus2", NetSurplus(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(1)})
            ds_netsurplus_param(2) = New ReportParameter("netsurplus3", NetSurplus(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(2)})
            ds_netsurplus_param(3) = New ReportParameter("netsurplus4", NetSurplus(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(3)})
            ds_netsurplus_param(4) = New ReportParameter("netsurplus5", NetSurplus(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(4)})
            ds_netsurplus_param(5) = New ReportParameter("netsurplus6", NetSurplus(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(5)})
            ds_netsurplus_param(6) = New ReportParameter("netsurplus7", NetSurplus(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(6)})
            ds_netsurplus_param(7) = New ReportParameter("netsurplus8", NetSurplus(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(7)})
            ds_netsurplus_param(8) = New ReportParameter("netsurplus9", NetSurplus(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(8)})
            ds_netsurplus_param(9) = New ReportParameter("netsurplus10", NetSurplus(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_param(9)})
            ' The total is whatever the processing routines left in NetSurplusTotal after the
            ' reset above.
            ds_netsurplus_total_param = New ReportParameter("netsurplus_total", NetSurplusTotal)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_total_param})

            ' The GRF percentage comes straight from the numeric up-down control on the form, at
            ' the value it held when this refresh ran.
            ds_grf_percentage_param = New ReportParameter("grf_percentage", NumericUpDownGRFPercent.Value)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_percentage_param})
            ' The per-slot GRF values were zeroed at the start of this method. Any non-zero value
            ' here was written by the processing routines called above.
            ds_grf_param(0) = New ReportParameter("grf1", GRF_Current_YTD_Balance(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(0)})
            ds_grf_param(1) = New ReportParameter("grf2", GRF_Current_YTD_Balance(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(1)})
            ds_grf_param(2) = New ReportParameter("grf3", GRF_Current_YTD_Balance(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(2)})
            ds_grf_param(3) = New ReportParameter("grf4", GRF_Current_YTD_Balance(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(3)})
            ds_grf_param(4) = New ReportParameter("grf5", GRF_Current_YTD_Balance(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(4)})
            ds_grf_param(5) = New ReportParameter("grf6", GRF_Current_YTD_Balance(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(5)})
            ds_grf_param(6) = New ReportParameter("grf7", GRF_Current_YTD_Balance(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(6)})
            ds_grf_param(7) = New ReportParameter("grf8", GRF_Current_YTD_Balance(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(7)})
            ds_grf_param(8) = New ReportParameter("grf9", GRF_Current_YTD_Balance(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(8)})
            ds_grf_param(9) = New ReportParameter("grf10", GRF_Current_YTD_Balance(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_param(9)})
            ' This is the GRF total for the current period; the last-period GRF total is sent
            ' separately further down.
            ds_grf_total_param = New ReportParameter("grf_total", GRF_Current_YTD_Balance_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_total_param})

            ' These are net surplus after GRF, one per slot (numbered 1 to 10 as before), followed
            ' by their total.
            ds_netsurplus_after_grf_param(0) = New ReportParameter("netsurplus_after_grf1", NetSurplus_After_GRF(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(0)})
            ds_netsurplus_after_grf_param(1) = New ReportParameter("netsurplus_after_grf2", NetSurplus_After_GRF(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(1)})
            ds_netsurplus_after_grf_param(2) = New ReportParameter("netsurplus_after_grf3", NetSurplus_After_GRF(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(2)})
            ds_netsurplus_after_grf_param(3) = New ReportParameter("netsurplus_after_grf4", NetSurplus_After_GRF(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(3)})
            ds_netsurplus_after_grf_param(4) = New ReportParameter("netsurplus_after_grf5", NetSurplus_After_GRF(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(4)})
            ds_netsurplus_after_grf_param(5) = New ReportParameter("netsurplus_after_grf6", NetSurplus_After_GRF(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(5)})
            ds_netsurplus_after_grf_param(6) = New ReportParameter("netsurplus_after_grf7", NetSurplus_After_GRF(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(6)})
            ds_netsurplus_after_grf_param(7) = New ReportParameter("netsurplus_after_grf8", NetSurplus_After_GRF(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(7)})
            ds_netsurplus_after_grf_param(8) = New ReportParameter("netsurplus_after_grf9", NetSurplus_After_GRF(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(8)})
            ds_netsurplus_after_grf_param(9) = New ReportParameter("netsurplus_after_grf10", NetSurplus_After_GRF(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_param(9)})
            ds_netsurplus_after_grf_total_param = New ReportParameter("netsurplus_after_grf_total", NetSurplus_After_GRF_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_total_param})

            ' The per-slot unrealized values and their total are the ones computed in the first
            ' unrealized loop of this method.
            ds_unrealized_param(0) = New ReportParameter("unrealized1", Net_Unrealized_Current_YTD_Balance(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(0)})
            ds_unrealized_param(1) = New ReportParameter("unrealized2", Net_Unrealized_Current_YTD_Balance(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(1)})
            ds_unrealized_param(2) = New ReportParameter("unrealized3", Net_Unrealized_Current_YTD_Balance(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(2)})
            ds_unrealized_param(3) = New ReportParameter("unrealized4", Net_Unrealized_Current_YTD_Balance(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(3)})
            ds_unrealized_param(4) = New ReportParameter("unrealized5", Net_Unrealized_Current_YTD_Balance(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(4)})
            ds_unrealized_param(5) = New ReportParameter("unrealized6", Net_Unrealized_Current_YTD_Balance(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(5)})
            ds_unrealized_param(6) = New ReportParameter("unrealized7", Net_Unrealized_Current_YTD_Balance(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(6)})
            ds_unrealized_param(7) = New ReportParameter("unrealized8", Net_Unrealized_Current_YTD_Balance(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(7)})
            ds_unrealized_param(8) = New ReportParameter("unrealized9", Net_Unrealized_Current_YTD_Balance(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(8)})
            ds_unrealized_param(9) = New ReportParameter("unrealized10", Net_Unrealized_Current_YTD_Balance(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_param(9)})
            ' This total is only the sum of included slots with a non-empty Unrealized value,
            ' because excluded slots never reach the addition.
            ds_unrealized_total_param = New ReportParameter("unrealized_total", Net_Unrealized_Current_YTD_Balance_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_total_param})


            ' These are net surplus after unrealized, per slot, followed by their total. The
            ' values come from the state the processing routines left.
            ds_netsurplus_after_unrealized_param(0) = New ReportParameter("netsurplus_after_unrealized1", NetSurplus_After_Unrealized(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(0)})
            ds_netsurplus_after_unrealized_param(1) = New ReportParameter("netsurplus_after_unrealized2", NetSurplus_After_Unrealized(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(1)})
            ds_netsurplus_after_unrealized_param(2) = New ReportParameter("netsurplus_after_unrealized3", NetSurplus_After_Unrealized(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(2)})
            ds_netsurplus_after_unrealized_param(3) = New ReportParameter("netsurplus_after_unrealized4", NetSurplus_After_Unrealized(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(3)})
            ds_netsurplus_after_unrealized_param(4) = New ReportParameter("netsurplus_after_unrealized5", NetSurplus_After_Unrealized(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(4)})
            ds_netsurplus_after_unrealized_param(5) = New ReportParameter("netsurplus_after_unrealized6", NetSurplus_After_Unrealized(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(5)})
            ds_netsurplus_after_unrealized_param(6) = New ReportParameter("netsurplus_after_unrealized7", NetSurplus_After_Unrealized(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(6)})
            ds_netsurplus_after_unrealized_param(7) = New ReportParameter("netsurplus_after_unrealized8", NetSurplus_After_Unrealized(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(7)})
            ds_netsurplus_after_unrealized_param(8) = New ReportParameter("netsurplus_after_unrealized9", NetSurplus_After_Unrealized(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(8)})
            ds_netsurplus_after_unrealized_param(9) = New ReportParameter("netsurplus_after_unrealized10", NetSurplus_After_Unrealized(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_param(9)})
            ds_netsurplus_after_unrealized_total_param = New ReportParameter("netsurplus_after_unrealized_total", NetSurplus_After_Unrealized_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_total_param})

            ' These are annualized net figures per slot, followed by their total, read from
            ' form-level state after processing.
            ds_annualized_net_param(0) = New ReportParameter("annualized_net1", Annualized_Net(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(0)})
            ds_annualized_net_param(1) = New ReportParameter("annualized_net2", Annualized_Net(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(1)})
            ds_annualized_net_param(2) = New ReportParameter("annualized_net3", Annualized_Net(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(2)})
            ds_annualized_net_param(3) = New ReportParameter("annualized_net4", Annualized_Net(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(3)})
            ds_annualized_net_param(4) = New ReportParameter("annualized_net5", Annualized_Net(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(4)})
            ds_annualized_net_param(5) = New ReportParameter("annualized_net6", Annualized_Net(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(5)})
            ds_annualized_net_param(6) = New ReportParameter("annualized_net7", Annualized_Net(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(6)})
            ds_annualized_net_param(7) = New ReportParameter("annualized_net8", Annualized_Net(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(7)})
            ds_annualized_net_param(8) = New ReportParameter("annualized_net9", Annualized_Net(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(8)})
            ds_annualized_net_param(9) = New ReportParameter("annualized_net10", Annualized_Net(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_param(9)})
            ds_annualized_net_total_param = New ReportParameter("annualized_net_total", Annualized_Net_Total)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_total_param})

            ' Each inclusion flag is sent so the report receives, for every numbered slot, whether
            ' it was processed in this refresh.
            ds_project_included_param(0) = New ReportParameter("project_included1", Project_Included(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(0)})
            ds_project_included_param(1) = New ReportParameter("project_included2", Project_Included(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(1)})
            ds_project_included_param(2) = New ReportParameter("project_included3", Project_Included(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(2)})
            ds_project_included_param(3) = New ReportParameter("project_included4", Project_Included(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(3)})
            ds_project_included_param(4) = New ReportParameter("project_included5", Project_Included(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(4)})
            ds_project_included_param(5) = New ReportParameter("project_included6", Project_Included(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(5)})
            ds_project_included_param(6) = New ReportParameter("project_included7", Project_Included(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(6)})
            ds_project_included_param(7) = New ReportParameter("project_included8", Project_Included(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(7)})
            ds_project_included_param(8) = New ReportParameter("project_included9", Project_Included(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(8)})
            ds_project_included_param(9) = New ReportParameter("project_included10", Project_Included(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_included_param(9)})


            ' Only the six last-period totals are sent; no per-slot last-period values are passed
            ' to the report.
            ds_netsurplus_total_last_param = New ReportParameter("netsurplus_total_last", NetSurplusTotal_Last)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_total_last_param})
            ds_grf_total_last_param = New ReportParameter("grf_total_last", GRF_Current_YTD_Balance_Total_Last)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_grf_total_last_param})
            ds_netsurplus_after_grf_total_last_param = New ReportParameter("netsurplus_after_grf_total_last", NetSurplus_After_GRF_Total_Last)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_grf_total_last_param})
            ds_unrealized_total_last_param = New ReportParameter("unrealized_total_last", Net_Unrealized_Current_YTD_Balance_Total_Last)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_unrealized_total_last_param})
            ds_netsurplus_after_unrealized_total_last_param = New ReportParameter("netsurplus_after_unrealized_total_last", NetSurplus_After_Unrealized_Total_Last)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_netsurplus_after_unrealized_total_last_param})
            ds_annualized_net_total_last_param = New ReportParameter("annualized_net_total_last", Annualized_Net_Total_Last)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_annualized_net_total_last_param})


            ' The two font parameters are built here from the record fetched at the start, but
            ' they are only sent to the viewer after the signatories.
            ds_printing_font_size_param = New ReportParameter("printing_font_size", printing_para.font_size)
            ds_printing_font_style_param = New ReportParameter("printing_font_style", printing_para.font_name)

            ' The TIN is read from a stored variable. If it has never been stored, this run writes
            ' "-" as its value and shows a blank.
            Dim gettin As String = Nothing
            Dim tin_index As String = Nothing
            tin_index = GetVariableValues("tin")

            ' Because a Nothing string equals "" in Visual Basic, an empty stored TIN also takes
            ' this branch. For example, on a first run with no TIN stored, the report gets "" and
            ' "-" is saved, so the next refresh shows "-".
            If tin_index = Nothing Then
                ' If the save fails, a message is shown and gettin stays Nothing, which is then
                ' passed to the "tin" parameter as is.
                If SetVariableValues("tin", "-") = False Then
                    MsgBox("Project variable save failed.")
                Else

                    gettin = ""
                End If
            Else
                gettin = tin_index
            End If

            ' The program version shown on the report is gsProductName, and the user name is
            ' gsUser.
            ds_tin_param = New ReportParameter("tin", gettin)
            ds_version_param = New ReportParameter("program_version", gsProductName)
            ds_user_name_param = New ReportParameter("user_name", gsUser)

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_tin_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_version_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_user_name_param})

            Dim Cult As String = CultureInfo.CurrentCulture.Name
            ' The currency symbol follows the current thread culture, so the same data prints with
            ' a different symbol under a different regional setting.
            Dim CurrSymbol As String = NumberFormatInfo.CurrentInfo.CurrencySymbol
            ds_currency_symbol_param = New ReportParameter("currency_symbol", CurrSymbol)
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_currency_symbol_param})

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_company_name_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_name_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_address1_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_address2_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_address3_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_time_param})


            ' Signatory text is looked up with the "FINANCIAL CONDITION" key and fills three
            ' blocks, each with a heading, a name and a position.
            signatories_para = GetSignatoriesValues("FINANCIAL CONDITION")

            ds_signatories_head1_param = New ReportParameter("signatories_head1", signatories_para.signature_head1)
            ds_signatories_name1_param = New ReportParameter("signatories_name1", signatories_para.signature_name1)
            ds_signatories_position1_param = New ReportParameter("signatories_position1", signatories_para.signature_position1)
            ds_signatories_head2_param = New ReportParameter("signatories_head2", signatories_para.signature_head2)
            ds_signatories_name2_param = New ReportParameter("signatories_name2", signatories_para.signature_name2)
            ds_signatories_position2_param = New ReportParameter("signatories_position2", signatories_para.signature_position2)
            ds_signatories_head3_param = New ReportParameter("signatories_head3", signatories_para.signature_head3)
            ds_signatories_name3_param = New ReportParameter("signatories_name3", signatories_para.signature_name3)
            ds_signatories_position3_param = New ReportParameter("signatories_position3", signatories_para.signature_position3)


            ' The nine signatory parameters are sent in the same head, name, position order as
            ' they were built.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_head1_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_name1_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_position1_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_head2_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_name2_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_position2_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_head3_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_name3_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_signatories_position3_param})

            ' The font settings from the printing record fetched at the start are sent here,
            ' before the project headers.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_printing_font_size_param})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_printing_font_style_param})

            ' The column header text for each slot comes from ProjectNameHeader, numbered
            ' header_project1 to header_project10 like the other per-slot parameters.
            ds_project_program_header_param(0) = New ReportParameter("header_project1", ProjectNameHeader(0))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(0)})
            ds_project_program_header_param(1) = New ReportParameter("header_project2", ProjectNameHeader(1))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(1)})
            ds_project_program_header_param(2) = New ReportParameter("header_project3", ProjectNameHeader(2))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(2)})
            ds_project_program_header_param(3) = New ReportParameter("header_project4", ProjectNameHeader(3))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(3)})
            ds_project_program_header_param(4) = New ReportParameter("header_project5", ProjectNameHeader(4))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(4)})
            ds_project_program_header_param(5) = New ReportParameter("header_project6", ProjectNameHeader(5))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(5)})
            ds_project_program_header_param(6) = New ReportParameter("header_project7", ProjectNameHeader(6))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(6)})
            ds_project_program_header_param(7) = New ReportParameter("header_project8", ProjectNameHeader(7))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(7)})
            ds_project_program_header_param(8) = New ReportParameter("header_project9", ProjectNameHeader(8))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(8)})
            ds_project_program_header_param(9) = New ReportParameter("header_project10", ProjectNameHeader(9))
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {ds_project_program_header_param(9)})


            ' The data source name must match the dataset name inside the .rdlc. Its value is the
            ' processed BalanceSheet table that the binding source was pointed at earlier.
            ReportViewer1.ShowProgress = True
            Dim ds_BalanceSheet As ReportDataSource = New ReportDataSource()
            ds_BalanceSheet.Name = "dsBalanceSheetConsolidated_BalanceSheet"
            ds_BalanceSheet.Value = myDataSetProcessed.Tables("BalanceSheet")
            ReportViewer1.LocalReport.DataSources.Add(ds_BalanceSheet)
            ' Normal mode shows the interactive view rather than the print layout, and zoom is set
            ' to percent mode.
            ReportViewer1.SetDisplayMode(DisplayMode.Normal)
            ReportViewer1.ZoomMode = ZoomMode.Percent
            ' DoEvents lets pending UI messages run before the viewer starts rendering with
            ' everything set above.
            Application.DoEvents()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Any failure, such as a parameter name missing from the report or an error in one of
            ' the helpers, ends the refresh here with only its message shown. Settings already
            ' applied stay in place.
            MsgBox(ex.Message)
        Finally
            ' The cursor is restored whether the refresh finished or failed.
            Cursor = Cursors.Default
        End Try
    End Sub


End Class
