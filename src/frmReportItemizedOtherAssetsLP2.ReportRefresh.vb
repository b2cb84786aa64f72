' Builds and shows an itemized schedule of other assets and other liabilities in a ReportViewer,
' with a current-year and a last-year figure for up to ten project columns. RefreshReport resets
' the viewer and loads the embedded report definition. It zeroes two shared totals and runs the
' shared fill routines. It then makes a current-year pass and a last-year pass, in which each of
' the ten project combo boxes sends its chosen index to one of ten processing routines along with
' that box's column number. Afterwards it pushes the shared arrays, totals, company, signatory,
' font, currency and date values into report parameters, binds the processed BalanceSheet table
' and refreshes the viewer.
Imports System.Globalization
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportItemizedOtherAssetsLP2
    Inherits Form

#Region "Print"
    ''' <summary>
    ''' Takes no arguments; everything comes from the form's controls and from shared state. The
    ''' order of steps matters: the report definition is loaded before any parameter is set, because
    ''' parameters are checked against that definition. Every data routine also finishes before the
    ''' first parameter or data source is handed to the viewer. Any exception stops the build, shows
    ''' its message, and still restores the cursor.
    ''' </summary>
    Private Sub RefreshReport()
        ' Activate report form.
        ' For every provided projects.

        Try
            ' When the license check returns False, the date picker is pinned to a fixed value
            ' before any data is gathered. Visual Basic converts the string to a Date implicitly.
            ' When the check returns True, the date the user picked is left untouched.
            If Check_License_Key_ItemizedScheduleOfAssets() = False Then
                DateTimePicker1.Value = "2019-04-30"
            End If
            ' ---------------------------------------------------------------------------------------- '
            ' Load report form.
            Me.Cursor = Cursors.WaitCursor

            ' Pumps pending window messages so the wait cursor is drawn before the long work
            ' below, which runs on the UI thread and would otherwise leave the old cursor on
            ' screen.
            Application.DoEvents()
            ' ---------------------------------------------------------------------------------------- '
            ' Reset the report.
            ReportViewer1.Reset()
            ' ---------------------------------------------------------------------------------------- '
            ' Clear the report data sources.
            ReportViewer1.LocalReport.DataSources.Clear()
            ' ---------------------------------------------------------------------------------------- '
            ' Set the report display name.
            ReportViewer1.LocalReport.DisplayName = "Itemized Schedule of Other Assets and Other Liabilities"
            ' ---------------------------------------------------------------------------------------- '
            ' Set the report embedded resource.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportItemizedScheduleOtherAssetsLP2.rdlc"
            ' ---------------------------------------------------------------------------------------- '
            ' Enable external images.
            ReportViewer1.LocalReport.EnableExternalImages = True
            ' =========================================================================================================
            printing_para = GetPrintingValues("FINANCIAL CONDITION", "BALANCE SHEET")


            ' =========================================================================================================
            Total_Liabilities_Equity = 0 ' this year
            ' Both totals are zeroed at the start of every refresh, before any fill or process
            ' routine runs, so a second refresh does not start from the first one's figures. They
            ' are read again only when the totalamount parameters are set near the end.
            Total_Liabilities_Equity_Last = 0 'last year
            ' These four loaders run once per refresh, in this fixed order, before either year
            ' pass. Every per-column routine below therefore runs after all four have finished.
            Fill_Project()
            Get_Project_Values()
            Fill_Other_Assets()
            Fill_Other_Liabilities()
            ' =========================================================================================================
            ' ---------------------------------------------------------------------------------------- '


            Call FillData() 'this year
            'with project
            If ComboBoxProject1.SelectedIndex >= 0 Then


                ' Current-year routing for column 1. The chosen index plus one picks the routine,
                ' and the argument is the column number: index 0 runs ProcessData1(1), and index 9
                ' runs ProcessData10(1). The If above filters out -1, meaning nothing is selected.
                ' An index of 10 or more matches no Case. In both cases the column gets no
                ' processing.
                Select Case ComboBoxProject1.SelectedIndex
                    Case 0
                        ProcessData1(1)
                    Case 1
                        ProcessData2(1)
                    Case 2
                        ProcessData3(1)
                    Case 3
                        ProcessData4(1)
                    Case 4
                        ProcessData5(1)
                    Case 5
                        ProcessData6(1)
                    Case 6
                        ProcessData7(1)
                    Case 7
                        ProcessData8(1)
                    Case 8
                        ProcessData9(1)
                    Case 9
                        ProcessData10(1)
                End Select

            End If


            If ComboBoxProject2.SelectedIndex >= 0 Then

                ' Column 2 follows the same rule with argument 2; for example, index 4 runs
                ' ProcessData5(2). If two boxes hold the same index, the same routine runs once
                ' for each of their columns.
                Select Case ComboBoxProject2.SelectedIndex
                    Case 0
                        ProcessData1(2)
                    Case 1
                        ProcessData2(2)
                    Case 2
                        ProcessData3(2)
                    Case 3
                        ProcessData4(2)
                    Case 4
                        ProcessData5(2)
                    Case 5
                        ProcessData6(2)
                    Case 6
                        ProcessData7(2)
                    Case 7
                        ProcessData8(2)
                    Case 8
                        ProcessData9(2)
                    Case 9
                        ProcessData10(2)
                End Select

            End If

            If ComboBoxProject3.SelectedIndex >= 0 Then

                ' Column 3; index 2 here runs ProcessData3(3). Within a pass, columns are handled
                ' strictly in order from 1 to 10.
                Select Case ComboBoxProject3.SelectedIndex
                    Case 0
                        ProcessData1(3)
                    Case 1
                        ProcessData2(3)
                    Case 2
                        ProcessData3(3)
                    Case 3
                        ProcessData4(3)
                    Case 4
                        ProcessData5(3)
                    Case 5
                        ProcessData6(3)
                    Case 6
                        ProcessData7(3)
                    Case 7
                        ProcessData8(3)
                    Case 8
                        ProcessData9(3)
                    Case 9
                        ProcessData10(3)
                End Select

            End If

            If ComboBoxProject4.SelectedIndex >= 0 Then

                ' Column 4; index 7 here runs ProcessData8(4).
                Select Case ComboBoxProject4.SelectedIndex
                    Case 0
                        ProcessData1(4)
                    Case 1
                        ProcessData2(4)
                    Case 2
                        ProcessData3(4)
                    Case 3
                        ProcessData4(4)
                    Case 4
                        ProcessData5(4)
                    Case 5
                        ProcessData6(4)
                    Case 6
                        ProcessData7(4)
                    Case 7
                        ProcessData8(4)
                    Case 8
                        ProcessData9(4)
                    Case 9
                        ProcessData10(4)
                End Select

            End If

            If ComboBoxProject5.SelectedIndex >= 0 Then

                ' Column 5, the last box in the first group; index 1 here runs ProcessData2(5).
                Select Case ComboBoxProject5.SelectedIndex
                    Case 0
                        ProcessData1(5)
                    Case 1
                        ProcessData2(5)
                    Case 2
                        ProcessData3(5)
                    Case 3
                        ProcessData4(5)
                    Case 4
                        ProcessData5(5)
                    Case 5
                        ProcessData6(5)
                    Case 6
                        ProcessData7(5)
                    Case 7
                        ProcessData8(5)
                    Case 8
                        ProcessData9(5)
                    Case 9
                        ProcessData10(5)
                End Select

            End If
            '--
            If ComboBoxOtherProject1.SelectedIndex >= 0 Then

                ' The other-project boxes continue the numbering, so ComboBoxOtherProject1 to 5
                ' pass columns 6 to 10. Index 3 here runs ProcessData4(6). Column k later takes
                ' its header from ProjectNameHeader(k - 1).
                Select Case ComboBoxOtherProject1.SelectedIndex
                    Case 0
                        ProcessData1(6)
                    Case 1
                        ProcessData2(6)
                    Case 2
                        ProcessData3(6)
                    Case 3
                        ProcessData4(6)
                    Case 4
                        ProcessData5(6)
                    Case 5
                        ProcessData6(6)
                    Case 6
                        ProcessData7(6)
                    Case 7
                        ProcessData8(6)
                    Case 8
                        ProcessData9(6)
                    Case 9
                        ProcessData10(6)
                End Select

            End If


            If ComboBoxOtherProject2.SelectedIndex >= 0 Then

                ' Column 7; index 0 here runs ProcessData1(7).
                Select Case ComboBoxOtherProject2.SelectedIndex
                    Case 0
                        ProcessData1(7)
                    Case 1
                        ProcessData2(7)
                    Case 2
                        ProcessData3(7)
                    Case 3
                        ProcessData4(7)
                    Case 4
                        ProcessData5(7)
                    Case 5
                        ProcessData6(7)
                    Case 6
                        ProcessData7(7)
                    Case 7
                        ProcessData8(7)
                    Case 8
                        ProcessData9(7)
                    Case 9
                        ProcessData10(7)
                End Select

            End If

            If ComboBoxOtherProject3.SelectedIndex >= 0 Then

                Select Case ComboBoxOtherProject3.SelectedIndex
                    Case 0
                        ProcessData1(8)
                    Case 1
                        ProcessData2(8)
                    Case 2
                        ProcessData3(8)
                    Case 3
                        ProcessData4(8)
                    Case 4
                        ProcessData5(8)
                    Case 5
                        ProcessData6(8)
                    Case 6
                        ProcessData7(8)
                    Case 7
                        ProcessData8(8)
                    Case 8
                        ProcessData9(8)
                    Case 9
                        ProcessData10(8)
                End Select

            End If

            If ComboBoxOtherProject4.SelectedIndex >= 0 Then

                Select Case ComboBoxOtherProject4.SelectedIndex
                    Case 0
                        ProcessData1(9)
                    Case 1
                        ProcessData2(9)
                    Case 2
                        ProcessData3(9)
                    Case 3
                        ProcessData4(9)
                    Case 4
                        ProcessData5(9)
                    Case 5
                        ProcessData6(9)
                    Case 6
                        ProcessData7(9)
                    Case 7
                        ProcessData8(9)
                    Case 8
                        ProcessData9(9)
                    Case 9
                        ProcessData10(9)
                End Select

            End If

            If ComboBoxOtherProject5.SelectedIndex >= 0 Then

                ' Column 10, the final current-year step. Nothing in the current-year pass runs
                ' after it.
                Select Case ComboBoxOtherProject5.SelectedIndex
                    Case 0
                        ProcessData1(10)
                    Case 1
                        ProcessData2(10)
                    Case 2
                        ProcessData3(10)
                    Case 3
                        ProcessData4(10)
                    Case 4
                        ProcessData5(10)
                    Case 5
                        ProcessData6(10)
                    Case 6
                        ProcessData7(10)
                    Case 7
                        ProcessData8(10)
                    Case 8
                        ProcessData9(10)
                    Case 9
                        ProcessData10(10)
                End Select

            End If

            'last year
            Call FillData_LastYear()
            'with project
            If ComboBoxProject1.SelectedIndex >= 0 Then

                ' The last-year pass starts only after all ten current-year columns are done.
                ' FillData_LastYear runs once first. Then the same box-to-routine mapping is
                ' replayed with the _Last routines and the same column numbers, so both years line
                ' up per column. For example, index 2 in ComboBoxProject1 runs ProcessData3(1)
                ' above and ProcessData3_Last(1) here.
                Select Case ComboBoxProject1.SelectedIndex
                    Case 0
                        ProcessData1_Last(1)
                    Case 1
                        ProcessData2_Last(1)
                    Case 2
                        ProcessData3_Last(1)
                    Case 3
                        ProcessData4_Last(1)
                    Case 4
                        ProcessData5_Last(1)
                    Case 5
                        ProcessData6_Last(1)
                    Case 6
                        ProcessData7_Last(1)
                    Case 7
                        ProcessData8_Last(1)
                    Case 8
                        ProcessData9_Last(1)
                    Case 9
                        ProcessData10_Last(1)
                End Select

            End If


            If ComboBoxProject2.SelectedIndex >= 0 Then

                ' Column 2 for last year; index 5 here runs ProcessData6_Last(2).
                Select Case ComboBoxProject2.SelectedIndex
                    Case 0
                        ProcessData1_Last(2)
                    Case 1
                        ProcessData2_Last(2)
                    Case 2
                        ProcessData3_Last(2)
                    Case 3
                        ProcessData4_Last(2)
                    Case 4
                        ProcessData5_Last(2)
                    Case 5
                        ProcessData6_Last(2)
                    Case 6
                        ProcessData7_Last(2)
                    Case 7
                        ProcessData8_Last(2)
                    Case 8
                        ProcessData9_Last(2)
                    Case 9
                        ProcessData10_Last(2)
                End Select

            End If

            If ComboBoxProject3.SelectedIndex >= 0 Then

                Select Case ComboBoxProject3.SelectedIndex
                    Case 0
                        ProcessData1_Last(3)
                    Case 1
                        ProcessData2_Last(3)
                    Case 2
                        ProcessData3_Last(3)
                    Case 3
                        ProcessData4_Last(3)
                    Case 4
                        ProcessData5_Last(3)
                    Case 5
                        ProcessData6_Last(3)
                    Case 6
                        ProcessData7_Last(3)
                    Case 7
                        ProcessData8_Last(3)
                    Case 8
                        ProcessData9_Last(3)
                    Case 9
                        ProcessData10_Last(3)
                End Select

            End If

            If ComboBoxProject4.SelectedIndex >= 0 Then

                Select Case ComboBoxProject4.SelectedIndex
                    Case 0
                        ProcessData1_Last(4)
                    Case 1
                        ProcessData2_Last(4)
                    Case 2
                        ProcessData3_Last(4)
                    Case 3
                        ProcessData4_Last(4)
                    Case 4
                        ProcessData5_Last(4)
                    Case 5
                        ProcessData6_Last(4)
                    Case 6
                        ProcessData7_Last(4)
                    Case 7
                        ProcessData8_Last(4)
                    Case 8
                        ProcessData9_Last(4)
                    Case 9
                        ProcessData10_Last(4)
                End Select

            End If

            If ComboBoxProject5.SelectedIndex >= 0 Then

                Select Case ComboBoxProject5.SelectedIndex
                    Case 0
                        ProcessData1_Last(5)
                    Case 1
                        ProcessData2_Last(5)
                    Case 2
                        ProcessData3_Last(5)
                    Case 3
                        ProcessData4_Last(5)
                    Case 4
                        ProcessData5_Last(5)
                    Case 5
                        ProcessData6_Last(5)
                    Case 6
                        ProcessData7_Last(5)
                    Case 7
                        ProcessData8_Last(5)
                    Case 8
                        ProcessData9_Last(5)
                    Case 9
                        ProcessData10_Last(5)
                End Select

            End If
            '--
            If ComboBoxOtherProject1.SelectedIndex >= 0 Then

                ' Other-project columns 6 to 10 for last year. Index 9 in this box runs
                ' ProcessData10_Last(6).
                Select Case ComboBoxOtherProject1.SelectedIndex
                    Case 0
                        ProcessData1_Last(6)
                    Case 1
                        ProcessData2_Last(6)
                    Case 2
                        ProcessData3_Last(6)
                    Case 3
                        ProcessData4_Last(6)
                    Case 4
                        ProcessData5_Last(6)
                    Case 5
                        ProcessData6_Last(6)
                    Case 6
                        ProcessData7_Last(6)
                    Case 7
                        ProcessData8_Last(6)
                    Case 8
                        ProcessData9_Last(6)
                    Case 9
                        ProcessData10_Last(6)
                End Select

            End If

            If ComboBoxOtherProject2.SelectedIndex >= 0 Then

                Select Case ComboBoxOtherProject2.SelectedIndex
                    Case 0
                        ProcessData1_Last(7)
                    Case 1
                        ProcessData2_Last(7)
                    Case 2
                        ProcessData3_Last(7)
                    Case 3
                        ProcessData4_Last(7)
                    Case 4
                        ProcessData5_Last(7)
                    Case 5
                        ProcessData6_Last(7)
                    Case 6
                        ProcessData7_Last(7)
                    Case 7
                        ProcessData8_Last(7)
                    Case 8
                        ProcessData9_Last(7)
                    Case 9
                        ProcessData10_Last(7)
                End Select

            End If

            If ComboBoxOtherProject3.SelectedIndex >= 0 Then

                Select Case ComboBoxOtherProject3.SelectedIndex
                    Case 0
                        ProcessData1_Last(8)
                    Case 1
                        ProcessData2_Last(8)
                    Case 2
                        ProcessData3_Last(8)
                    Case 3
                        ProcessData4_Last(8)
                    Case 4
                        ProcessData5_Last(8)
                    Case 5
                        ProcessData6_Last(8)
                    Case 6
                        ProcessData7_Last(8)
                    Case 7
                        ProcessData8_Last(8)
                    Case 8
                        ProcessData9_Last(8)
                    Case 9
                        ProcessData10_Last(8)
                End Select

            End If

            If ComboBoxOtherProject4.SelectedIndex >= 0 Then

                Select Case ComboBoxOtherProject4.SelectedIndex
                    Case 0
                        ProcessData1_Last(9)
                    Case 1
                        ProcessData2_Last(9)
                    Case 2
                        ProcessData3_Last(9)
                    Case 3
                        ProcessData4_Last(9)
                    Case 4
                        ProcessData5_Last(9)
                    Case 5
                        ProcessData6_Last(9)
                    Case 6
                        ProcessData7_Last(9)
                    Case 7
                        ProcessData8_Last(9)
                    Case 8
                        ProcessData9_Last(9)
                    Case 9
                        ProcessData10_Last(9)
                End Select

            End If

            If ComboBoxOtherProject5.SelectedIndex >= 0 Then

                ' Last routing step of the last-year pass. After it, nothing more is computed; the
                ' shared results are only read into the report.
                Select Case ComboBoxOtherProject5.SelectedIndex
                    Case 0
                        ProcessData1_Last(10)
                    Case 1
                        ProcessData2_Last(10)
                    Case 2
                        ProcessData3_Last(10)
                    Case 3
                        ProcessData4_Last(10)
                    Case 4
                        ProcessData5_Last(10)
                    Case 5
                        ProcessData6_Last(10)
                    Case 6
                        ProcessData7_Last(10)
                    Case 7
                        ProcessData8_Last(10)
                    Case 8
                        ProcessData9_Last(10)
                    Case 9
                        ProcessData10_Last(10)
                End Select

            End If
            '---------------------------------------------
            Dim paramCompanyInfo As COMPANY_INFO
            paramCompanyInfo = New COMPANY_INFO
            ' Only three fields of this structure are used: the street, town and city for address1
            ' to address3. The company and project names come from the global strings instead.
            paramCompanyInfo = GetCompanyInfo()
            '------------------------------
            ' ---------------------------------------------------------------------------------------- '
            ' Set the report parameters for the report

            Dim paramCompany As ReportParameter = New ReportParameter("CompanyName", gsCompanyName)
            Dim paramProjectName As ReportParameter = New ReportParameter("ProjectName", gsProjectName)
            Dim param1 As ReportParameter = New ReportParameter("address1", paramCompanyInfo.address_street)
            Dim param2 As ReportParameter = New ReportParameter("address2", paramCompanyInfo.address_town)
            Dim param3 As ReportParameter = New ReportParameter("address3", paramCompanyInfo.address_city)

            ' Doc_Date is passed as text. It is EndMonthDate_Report written with the full month
            ' name, a two-digit day and a four-digit year. Month names follow the current culture.
            Dim paramDateFrom As ReportParameter = New ReportParameter("Doc_Date", Format(EndMonthDate_Report, "MMMM dd, yyyy"))

            ' Each column total combines ProjectNetSurplus and Liabilities_Equity at the same
            ' zero-based index. The parameter for column 1 has no suffix. Columns 2 to 10 use
            ' suffixes 2 to 10 and read the index one lower, so total_liability_equity3 reads
            ' index 2 of both arrays. The combined value is turned into text for the
            ' ReportParameter.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity", ProjectNetSurplus(0) + Liabilities_Equity(0))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity2", ProjectNetSurplus(1) + Liabilities_Equity(1))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity3", ProjectNetSurplus(2) + Liabilities_Equity(2))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity4", ProjectNetSurplus(3) + Liabilities_Equity(3))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity5", ProjectNetSurplus(4) + Liabilities_Equity(4))})
            ' Index 5 belongs to column 6, the first column of the other-project group, which
            ' matches header_project6 below.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity6", ProjectNetSurplus(5) + Liabilities_Equity(5))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity7", ProjectNetSurplus(6) + Liabilities_Equity(6))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity8", ProjectNetSurplus(7) + Liabilities_Equity(7))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity9", ProjectNetSurplus(8) + Liabilities_Equity(8))})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("total_liability_equity10", ProjectNetSurplus(9) + Liabilities_Equity(9))})


            ' The two grand totals are passed as they stand after both passes. They are the only
            ' values that carry over from the zeroing done at the top of the method.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("totalamount_liability_equity", Total_Liabilities_Equity)})
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("totalamount_liability_equity_last", Total_Liabilities_Equity_Last)})

            ' ---------------------------------------------------------------------------------------- '
            ' Set the printing font.

            Dim paramPrintingFontSize As ReportParameter = New ReportParameter("printing_font_size", printing_para.font_size)
            ' The font name read at the start, under the FINANCIAL CONDITION and BALANCE SHEET
            ' keys, goes into the parameter the report calls printing_font_style.
            Dim paramPrintingFontStyle As ReportParameter = New ReportParameter("printing_font_style", printing_para.font_name)
            Dim ValueTin As String = Nothing
            Dim sGetValue As String = Nothing
            sGetValue = GetVariableValues("tin")
            ' Visual Basic's string comparison treats Nothing and an empty string as equal. So
            ' both a missing tin value and an empty one take this branch.
            If sGetValue = Nothing Then
                ' A "-" is stored as the default tin. If the save fails, the user is told and
                ' ValueTin stays Nothing. If it succeeds, this run prints a blank rather than the
                ' "-" just saved.
                If Not SetVariableValues("tin", "-") Then
                    MsgBox("Project variable save failed.")
                Else
                    ValueTin = ""
                End If
            Else
                ' A stored value is printed exactly as read, including a "-" left by an earlier
                ' run.
                ValueTin = sGetValue
            End If
            Dim paramTin As ReportParameter = New ReportParameter("tin", ValueTin)
            Dim paramProductionVersion As ReportParameter = New ReportParameter("program_version", gsProductName)
            Dim paramUser As ReportParameter = New ReportParameter("user_name", gsUser)
            ' Parameters are set one call at a time. A later call with the same name replaces the
            ' earlier value. A name the report definition does not declare makes SetParameters
            ' throw, and the Catch below handles it.
            ReportViewer1.LocalReport.SetParameters(paramTin)
            ReportViewer1.LocalReport.SetParameters(paramProductionVersion)
            ReportViewer1.LocalReport.SetParameters(paramUser)
            ' ---------------------------------------------------------------------------------------- '
            ' Set currency symbol.
            Dim CurrentCulture As String = CultureInfo.CurrentCulture.Name
            ' The symbol comes from the current thread's number format, so it follows the
            ' machine's regional settings, not any company data.
            Dim CurrentCurrencySymbol As String = NumberFormatInfo.CurrentInfo.CurrencySymbol
            Dim paramCurrencySymbol As ReportParameter = New ReportParameter("currency_symbol", CurrentCurrencySymbol)
            ReportViewer1.LocalReport.SetParameters(paramCurrencySymbol)
            ReportViewer1.LocalReport.SetParameters(paramCompany)
            ReportViewer1.LocalReport.SetParameters(paramProjectName)
            ReportViewer1.LocalReport.SetParameters(param1)
            ReportViewer1.LocalReport.SetParameters(param2)
            ReportViewer1.LocalReport.SetParameters(param3)
            ReportViewer1.LocalReport.SetParameters(paramDateFrom)
            'signatories
            signatories_para = GetSignatoriesValues("FINANCIAL CONDITION")
            ' Signatories are read under the same FINANCIAL CONDITION key used for the printing
            ' values. Each of the three slots has a head, a name and a position, and they are set
            ' slot by slot below.
            Dim paramSign1 As ReportParameter = New ReportParameter("signatories_head1", signatories_para.signature_head1)
            Dim paramSign2 As ReportParameter = New ReportParameter("signatories_head2", signatories_para.signature_head2)
            Dim paramSign3 As ReportParameter = New ReportParameter("signatories_head3", signatories_para.signature_head3)

            Dim paramSignName1 As ReportParameter = New ReportParameter("signatories_name1", signatories_para.signature_name1)
            Dim paramSignName2 As ReportParameter = New ReportParameter("signatories_name2", signatories_para.signature_name2)
            Dim paramSignName3 As ReportParameter = New ReportParameter("signatories_name3", signatories_para.signature_name3)

            Dim paramSignpos1 As ReportParameter = New ReportParameter("signatories_position1", signatories_para.signature_position1)
            Dim paramSignpos2 As ReportParameter = New ReportParameter("signatories_position2", signatories_para.signature_position2)
            Dim paramSignpos3 As ReportParameter = New ReportParameter("signatories_position3", signatories_para.signature_position3)

            ReportViewer1.LocalReport.SetParameters(paramSign1)
            ReportViewer1.LocalReport.SetParameters(paramSignName1)
            ReportViewer1.LocalReport.SetParameters(paramSignpos1)

            ReportViewer1.LocalReport.SetParameters(paramSign2)
            ReportViewer1.LocalReport.SetParameters(paramSignName2)
            ReportViewer1.LocalReport.SetParameters(paramSignpos2)

            ReportViewer1.LocalReport.SetParameters(paramSign3)
            ReportViewer1.LocalReport.SetParameters(paramSignName3)
            ReportViewer1.LocalReport.SetParameters(paramSignpos3)

            ReportViewer1.LocalReport.SetParameters(paramPrintingFontSize)
            ReportViewer1.LocalReport.SetParameters(paramPrintingFontStyle)

            'project
            Dim paramProjectHeader1 As ReportParameter = New ReportParameter("header_project1", ProjectNameHeader(0))
            ' Headers 1 to 5 read ProjectNameHeader(0) to (4), the same one-lower offset the
            ' column totals use.
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader1)
            Dim paramProjectHeader2 As ReportParameter = New ReportParameter("header_project2", ProjectNameHeader(1))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader2)
            Dim paramProjectHeader3 As ReportParameter = New ReportParameter("header_project3", ProjectNameHeader(2))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader3)
            Dim paramProjectHeader4 As ReportParameter = New ReportParameter("header_project4", ProjectNameHeader(3))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader4)
            Dim paramProjectHeader5 As ReportParameter = New ReportParameter("header_project5", ProjectNameHeader(4))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader5)
            'date
            Dim paramProjectCurrentYear As ReportParameter = New ReportParameter("project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy"))
            ' Both year labels use the abbreviated month name, a hyphen and a four-digit year. The
            ' last-year label reads LastYearMonthDate_Report rather than the current end date.
            ReportViewer1.LocalReport.SetParameters(paramProjectCurrentYear)
            Dim paramProjectLastYear As ReportParameter = New ReportParameter("project_last_year_date", Format(LastYearMonthDate_Report, "MMM-yyyy"))
            ReportViewer1.LocalReport.SetParameters(paramProjectLastYear)
            'project
            Dim paramProjectHeader6 As ReportParameter = New ReportParameter("header_project6", ProjectNameHeader(5))
            ' Headers 6 to 10 read ProjectNameHeader(5) to (9), covering the other-project
            ' columns.
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader6)
            Dim paramProjectHeader7 As ReportParameter = New ReportParameter("header_project7", ProjectNameHeader(6))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader7)
            Dim paramProjectHeader8 As ReportParameter = New ReportParameter("header_project8", ProjectNameHeader(7))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader8)
            Dim paramProjectHeader9 As ReportParameter = New ReportParameter("header_project9", ProjectNameHeader(8))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader9)
            Dim paramProjectHeader10 As ReportParameter = New ReportParameter("header_project10", ProjectNameHeader(9))
            ReportViewer1.LocalReport.SetParameters(paramProjectHeader10)
            'date
            Dim paramotherProjectCurrentYear As ReportParameter = New ReportParameter("other_project_current_year_date", Format(EndMonthDate_Report, "MMM-yyyy"))
            ' The other-project group has its own parameter names but receives the same two dates
            ' as the first group.
            ReportViewer1.LocalReport.SetParameters(paramotherProjectCurrentYear)
            Dim paramotherProjectLastYear As ReportParameter = New ReportParameter("other_project_last_year_date", Format(LastYearMonthDate_Report, "MMM-yyyy"))
            ReportViewer1.LocalReport.SetParameters(paramotherProjectLastYear)

            ' ---------------------------------------------------------------------------------------- '
            ' Show report progress.
            ReportViewer1.ShowProgress = True
            ' ---------------------------------------------------------------------------------------- '

            Dim rptDataSource1 As ReportDataSource = New ReportDataSource()
            ' This name must match the dataset name declared in the report definition, or the
            ' report will not find its rows.
            rptDataSource1.Name = "dsBalanceSheetConsolidated_BalanceSheet"
            ' The DataTable is handed over as an object reference. The report shows whatever the
            ' BalanceSheet table holds after both passes.
            rptDataSource1.Value = myDataSetProcessed.Tables("BalanceSheet")
            ' Add a datasource to localreport.
            ReportViewer1.LocalReport.DataSources.Add(rptDataSource1)
            ' ---------------------------------------------------------------------------------------- '
            ' Set display mode.
            ReportViewer1.SetDisplayMode(DisplayMode.Normal)
            ' Set zoom mode.
            ReportViewer1.ZoomMode = ZoomMode.Percent
            ' ---------------------------------------------------------------------------------------- '
            ' Refresh the report.
            Application.DoEvents()


            ' Rendering starts only now, after the definition, every parameter and the data source
            ' are in place.
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Any failure at any earlier step is only shown as a message. The viewer keeps
            ' whatever partial setup was done before the failure.
            MsgBox(ex.Message)
        Finally
            ' Runs on both success and failure, so the wait cursor set at the start never stays on
            ' screen.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub


#End Region
End Class
