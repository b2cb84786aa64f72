' Computes the figures for a consolidated statement of up to ten projects: five main columns and
' five other columns, for the month picked in DateTimePicker1 and for the same month a year
' earlier. Get_GRF_Values and Fill_Project load the per-slot settings, names and project ids.
' FillData and FillData_LastYear then query each project's income and expense account balances
' into dsProject1 to dsProject10 and their _Last twins, and work out each slot's net surplus,
' reserve, unrealized balance and annualized figure. ProcessData_Title and the ProcessData_Project
' methods turn those tables into rows of myDataSetProcessed.BalanceSheet, scaled by one millionth,
' and add each slot's figures to running totals. SpellNumber and its helpers turn an amount string
' into English words ending in Pesos.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportIncomeSheet3

    Dim EndMonthDate_Report As Date
    ''' <summary>
    ''' Declared without bounds, so it must be sized to at least ten elements before Fill_Project
    ''' reads its Length, and before FillData and FillData_LastYear read slots 0 to 9. A slot left
    ''' at 0 is still queried, with idproject '0'.
    ''' </summary>
    Dim project_id_array As Integer()
    ''' <summary>
    ''' Its BalanceSheet table receives every row built here: title rows, current-year amount rows
    ''' and prior-year amount rows. It must be an instance before FillData clears that table, or the
    ''' clear throws and the Catch skips the whole fill.
    ''' </summary>
    Dim myDataSetProcessed As dsBalanceSheetConsolidated
    ''' <summary>
    ''' One DataSet per project slot for the current period; the _Last sets below hold the
    ''' prior-year period for the same slots.
    ''' </summary>
    Dim dsProject1, dsProject2, dsProject3, dsProject4, dsProject5 As DataSet
    ''' <summary>
    ''' None of the twenty sets is created in this file. Each must be an instance before FillData or
    ''' FillData_LastYear calls Tables.Clear on it. After a fill each set holds exactly one table,
    ''' which the matching ProcessData method reads as Tables(0).
    ''' </summary>
    Dim dsProject6, dsProject7, dsProject8, dsProject9, dsProject10 As DataSet
    ''' <summary>
    ''' The _Last sets reuse the table names project1 to project10, and only the _Last ProcessData
    ''' methods read them.
    ''' </summary>
    Dim dsProject1_Last, dsProject2_Last, dsProject3_Last, dsProject4_Last, dsProject5_Last As DataSet
    Dim dsProject6_Last, dsProject7_Last, dsProject8_Last, dsProject9_Last, dsProject10_Last As DataSet

    ''' <summary>
    ''' Per-project arrays are indexed 0 to 9, parallel to project_id_array. Each _Total is the sum
    ''' over the projects processed so far.
    ''' </summary>
    Dim ProjectNetSurplus() As Decimal
    ''' <summary>
    ''' In this file the totals are only ever added to, once per ProcessData call. They must be
    ''' zeroed before each run, or a refresh adds onto the previous report's sums.
    ''' </summary>
    Dim ProjectNetSurplus_Total As Decimal
    ''' <summary>
    ''' Filled by FillData_LastYear for the month end one year earlier. Each slot receives the
    ''' Double from Get_NetSurplus_LastYear through implicit conversion to Decimal.
    ''' </summary>
    Dim ProjectNetSurplus_Last() As Decimal
    Dim ProjectNetSurplus_Last_Total As Decimal

    ''' <summary>
    ''' True for a slot when its report_consolidated_grf setting is non-empty. FillData and
    ''' FillData_LastYear both read it, so the reserve applies to both years of a slot or to
    ''' neither.
    ''' </summary>
    Dim GRF_Value() As Boolean
    ''' <summary>
    ''' Reserve per slot: NumericUpDownGRFPercent percent of that slot's surplus when the flag is
    ''' on, otherwise 0.
    ''' </summary>
    Dim GRF_Current_YTD_Balance() As Decimal
    Dim GRF_Current_YTD_Balance_Total As Decimal
    Dim GRF_Current_YTD_Balance_Last() As Decimal
    Dim GRF_Current_YTD_Balance_Last_Total As Decimal

    ''' <summary>
    ''' Surplus less reserve, per slot. It is also the base of Annualized, which therefore leaves
    ''' out unrealized balances.
    ''' </summary>
    Dim NetAfterGRF() As Decimal
    Dim NetAfterGRF_Total As Decimal
    Dim NetAfterGRF_Last() As Decimal
    Dim NetAfterGRF_Last_Total As Decimal

    ''' <summary>
    ''' Gl4 id of each slot's net unrealized account, kept as text. An empty entry makes
    ''' Get_Net_Unrealized_YTD return 0 without running a query.
    ''' </summary>
    Dim Unrealized_Id() As String
    ''' <summary>
    ''' Year-to-date balance of that account (credits less debits) from January 1 to the end of the
    ''' picked month. The _Last array covers the same months one year earlier.
    ''' </summary>
    Dim Net_Unrealized_Current_YTD_Balance() As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Total As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Last() As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Last_Total As Decimal


    ''' <summary>
    ''' NetAfterGRF plus the slot's unrealized balance, kept for each year.
    ''' </summary>
    Dim NetAfterUnrealized() As Decimal
    Dim NetAfterUnrealized_Total As Decimal
    Dim NetAfterUnrealized_Last() As Decimal
    Dim NetAfterUnrealized_Last_Total As Decimal

    ''' <summary>
    ''' NetAfterGRF scaled to twelve months by dividing by NumberOfMonths.
    ''' </summary>
    Dim Annualized() As Decimal
    Dim Annualized_Total As Decimal
    Dim Annualized_Last() As Decimal
    Dim Annualized_Last_Total As Decimal
    ''' <summary>
    ''' Shared divisor for both years' annualized figures, and it must be nonzero before FillData
    ''' runs. A value of 0 makes the division for slot 0 throw, which ends the loop before slot 1 is
    ''' read.
    ''' </summary>
    Dim NumberOfMonths As Integer


    ''' <summary>
    ''' Totals of the other-project columns (6 to 10), kept apart from the main totals above.
    ''' </summary>
    Dim ProjectNetSurplus_Total_Other, ProjectNetSurplus_Last_Total_Other As Decimal
    ''' <summary>
    ''' Current and prior-year pairs for the other-project group. The ProcessData methods add to
    ''' these instead of the main totals whenever column_position is above 5.
    ''' </summary>
    Dim GRF_Total_Other, GRF_Last_Total_Other As Decimal
    Dim NetAfterGRF_Total_Other, NetAfterGRF_Last_Total_Other As Decimal
    Dim Net_Unrealized_Total_Other, Net_Unrealized_Last_Total_Other As Decimal
    Dim NetAfterUnrealized_Total_Other, NetAfterUnrealized_Last_Total_Other As Decimal
    Dim Annualized_Total_Other, Annualized_Last_Total_Other As Decimal
    ''' <summary>
    ''' Display names that Fill_Project reads from the ten combo boxes, in slot order. The array
    ''' must hold ten elements before then.
    ''' </summary>
    Dim ProjectNameHeader() As String
    ''' <summary>
    ''' Form-level table that Fill_Project clears and refills with the project list. Each
    ''' ProcessData method declares its own local myTable, which hides this field inside that
    ''' method.
    ''' </summary>
    Dim myTable As DataTable
    ''' <summary>
    ''' Row count of the project table after Fill_Project. It can exceed ten, although only ten
    ''' slots get ids.
    ''' </summary>
    Dim ProjectNumber As Integer


    ''' <summary>
    ''' Last day of the picked month one year earlier, set by FillData_LastYear for the report's
    ''' last-year column headings.
    ''' </summary>
    Dim LastYearMonthDate_Report As Date
    Dim printing_para As ModulePrintingSetup.PRINTING_SETUP_DATA
    Dim signatories_para As ModulePrintingSetup.SIGNATORIES_SETUP_DATA
    ''' <summary>
    ''' Both dialogs are created once with the form and reused on every click. A form shown with
    ''' ShowDialog is hidden, not disposed, when it closes, so the same instance can be shown again
    ''' and keeps its field values between openings.
    ''' </summary>
    Dim fPrintingSetup As frmPrintingSetupPerReport = New frmPrintingSetupPerReport
    Dim fSignatories As frmSignatories = New frmSignatories

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' The two pass values are set before ShowDialog so the dialog receives this document type
        ' and description. ShowDialog blocks until the user closes the dialog.
        fPrintingSetup.document_type_pass = "FINANCIAL CONDITION"
        fPrintingSetup.description_pass = "BALANCE SHEET"
        fPrintingSetup.ShowDialog()
    End Sub

    Private Sub ButtonSignatoriesSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSignatoriesSetup.Click
        ' Same pattern for the signatories dialog: the document is set first, then the dialog is
        ' shown modally.
        fSignatories.document_pass = "FINANCIAL CONDITION"
        fSignatories.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the GRF/Unrealized Gain Setup (frmGRFSetup) for the ten project slots: slot i takes
    ''' the GRF account report_consolidated_grf_(i+1) (GRF applies when one is set) and the net unrealized account
    ''' report_consolidated_net_(i+1).
    ''' </summary>
    Private Sub Get_GRF_Values()
        ' Setting keys are numbered 1 to 10, one above the slot index. Slot 0 reads
        ' report_consolidated_grf_1 and report_consolidated_net_1, and slot 9 reads the _10 keys.
        For i As Integer = 0 To 9
            ' Appending an empty string turns a Nothing result into text, so a missing setting and
            ' an empty one both give False.
            GRF_Value(i) = (GetVariableValues("report_consolidated_grf_" & (i + 1).ToString) & "") <> ""
            ' Kept as text and later passed straight to the balance query as @idgl4.
            Unrealized_Id(i) = GetVariableValues("report_consolidated_net_" & (i + 1).ToString) & ""
        Next
    End Sub

    ''' <summary>
    ''' Net surplus to the end of the picked month: income and expense (level 1 ids 4 and 5)
    ''' credits less debits of the project's posted entries, leaving out document types 5 and 6.
    ''' </summary>
    Private Function Get_NetSurplus(ByVal project_id As Integer) As Double
        ' Only the year and month come from the picker. For any day in February 2024 this gives
        ' 2024-02-29, because DaysInMonth accounts for the leap day.
        Dim end_date As Date = New Date(Year(DateTimePicker1.Value), Month(DateTimePicker1.Value), Date.DaysInMonth(Year(DateTimePicker1.Value), Month(DateTimePicker1.Value)))
        Return Get_NetSurplus_To(project_id, end_date)
    End Function

    Private Function Get_NetSurplus_LastYear(ByVal project_id As Integer) As Double
        Dim y As Integer = Year(DateTimePicker1.Value) - 1
        ' DaysInMonth is taken for the earlier year, so picking February 2024 gives 2023-02-28
        ' rather than an invalid 2023-02-29.
        Dim end_date As Date = New Date(y, Month(DateTimePicker1.Value), Date.DaysInMonth(y, Month(DateTimePicker1.Value)))
        Return Get_NetSurplus_To(project_id, end_date)
    End Function

    ''' <summary>
    ''' Shared by both periods. There is no lower date bound, so every qualifying entry from the
    ''' project's first posting up to doc_date counts. The result is 0 when nothing matches or the
    ''' query fails.
    ''' </summary>
    Private Function Get_NetSurplus_To(ByVal project_id As Integer, ByVal doc_date As Date) As Double
        Get_NetSurplus_To = 0
        Try
            Dim dt As New DataTable
            ' The WHERE conditions on t, g and g1 drop any rows the left joins leave unmatched.
            ' Only detail lines with a posted, uncancelled transaction and a chart account of the
            ' same project count. A SUM over no matching rows still returns one row, with NULL
            ' sums.
            ReportFill(dt, "select sum(td.debit) as total_debit, sum(td.credit) as total_credit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 where(t.idproject = @idproject) and g.idproject = @idproject and t.posted=1 and t.cancelled=0 and (g1.idgl1=4 or g1.idgl1=5) and (t.doc_date <= @doc_date and t.iddoc_type <> '5' and t.iddoc_type <> '6') ",
                "@idproject", project_id, "@doc_date", Format(doc_date, "yyyy-MM-dd"))
            ' Testing total_debit for DBNull is what turns the all-NULL row of an empty match into
            ' the 0 set above.
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("total_debit")) Then
                ' Credits less debits, so a positive value is a surplus: credits of 500,000 and
                ' debits of 380,000 give 120,000.
                Get_NetSurplus_To = CDbl(dt.Rows(0).Item("total_credit")) - CDbl(dt.Rows(0).Item("total_debit"))
            End If
        Catch ex As Exception
            ' The error is shown and swallowed. The caller receives 0 and continues with the next
            ' slot.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Year-to-date balance (credits less debits, from January 1 to the end of the picked month)
    ''' of the project's net unrealized account set in GRF/Unrealized Gain Setup; 0 when none is set.
    ''' </summary>
    Private Function Get_Net_Unrealized_Balance(ByVal project_id As String, ByVal idgl4 As String) As Decimal
        ' Current year: January 1 to the end of the picked month in the picked year.
        Return Get_Net_Unrealized_YTD(project_id, idgl4, Year(DateTimePicker1.Value))
    End Function

    Private Function Get_Net_Unrealized_Balance_Last(ByVal project_id As String, ByVal idgl4 As String) As Decimal
        ' Prior year: the same span of months, one year earlier.
        Return Get_Net_Unrealized_YTD(project_id, idgl4, Year(DateTimePicker1.Value) - 1)
    End Function

    ''' <summary>
    ''' Unlike Get_NetSurplus_To, this query has a January 1 lower bound, so only the year's own
    ''' movements on the account count. It also filters on one account rather than on the income and
    ''' expense groups.
    ''' </summary>
    Private Function Get_Net_Unrealized_YTD(ByVal project_id As String, ByVal idgl4 As String, ByVal y As Integer) As Decimal
        Get_Net_Unrealized_YTD = 0
        ' No configured account means no query and a 0 balance.
        If idgl4 Is Nothing OrElse idgl4 = "" Then Exit Function
        Try
            ' Only the month comes from the picker and y supplies the year, so the prior-year call
            ' covers the same months.
            Dim m As Integer = Month(DateTimePicker1.Value)
            Dim dt As New DataTable
            ' IFNULL turns both an empty match and a NULL sum into 0, so the single row always
            ' holds a number. The dates are bound as Date values, and BETWEEN includes both ends.
            ReportFill(dt, "SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) AS balance FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran" &
                " WHERE t.idproject=@idproject AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' AND t.doc_date BETWEEN @date_from AND @date_to",
                "@idproject", project_id, "@idgl4", idgl4, "@date_from", New Date(y, 1, 1), "@date_to", New Date(y, m, Date.DaysInMonth(y, m)))
            ' Example: any day in March 2024 sums entries from 2024-01-01 to 2024-03-31. Credits
            ' of 40,000 and debits of 15,000 give 25,000.
            If dt.Rows.Count > 0 Then Get_Net_Unrealized_YTD = CDec(dt.Rows(0)("balance"))
        Catch ex As Exception
            ' A failure shows the message and leaves the result at 0.
            MsgBox(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Fills the ten slot names from the combo boxes and the ten slot ids from the project table.
    ''' Names and ids come from separate sources: slot k's id is the k-th project in ascending
    ''' idproject order, whatever name its combo shows.
    ''' </summary>
    Private Sub Fill_Project()
        Dim i, k As Integer
        Try
            ' Slots 0-4 belong to the main project combos and 5-9 to the other-project combos, in
            ' the same order as ProjectNameHeader and Project_Included.
            For i = 0 To 9
                ' Resetting first means a slot with no project row keeps id 0 instead of an id
                ' from an earlier call.
                project_id_array(i) = 0
            Next i
            ' The header is the combo text as displayed, so an empty combo gives an empty name.
            ProjectNameHeader(0) = Me.ComboBoxProject1.Text
            ProjectNameHeader(1) = Me.ComboBoxProject2.Text
            ProjectNameHeader(2) = Me.ComboBoxProject3.Text
            ProjectNameHeader(3) = Me.ComboBoxProject4.Text
            ProjectNameHeader(4) = Me.ComboBoxProject5.Text
            ProjectNameHeader(5) = Me.ComboBoxOtherProject1.Text
            ProjectNameHeader(6) = Me.ComboBoxOtherProject2.Text
            ProjectNameHeader(7) = Me.ComboBoxOtherProject3.Text
            ProjectNameHeader(8) = Me.ComboBoxOtherProject4.Text
            ProjectNameHeader(9) = Me.ComboBoxOtherProject5.Text

            ' Reads the whole project table in ascending idproject order. That order alone decides
            ' which id lands in each slot.
            myCommand.CommandText = "SELECT * FROM project ORDER BY idproject ASC"
            ' The shared adapter and command are repointed here. FillData and FillData_LastYear
            ' later set their own text and parameters on the same objects.
            myAdapter.SelectCommand = myCommand
            ' Clear removes rows but keeps the columns, so refills into myTable keep the same
            ' schema.
            myTable.Clear()
            ' Refills the emptied table with the current project rows.
            myAdapter.Fill(myTable)
            With myTable
                ' On an empty table ProjectNumber keeps its previous value, and all ten ids stay 0
                ' from the reset above.
                If .Rows.Count > 0 Then
                    ' Counts every project row, including any beyond the ten that get a slot.
                    ProjectNumber = .Rows.Count()
                    ' Math.Min caps the loop at both ten slots and the row count. With three
                    ' projects only slots 0 to 2 get ids, and slots 3 to 9 keep 0 from the reset.
                    For k = 0 To Math.Min(.Rows.Count, project_id_array.Length) - 1
                        ' project_id_array is indexed 0 to 9, so only the first ten project rows
                        ' get a slot.
                        project_id_array(k) = .Rows(k)("idproject")
                    Next k
                End If
            End With
        Catch ex As Exception
            ' On an error the message is shown and later assignments are skipped. Ids set before
            ' the error stay, and the rest keep 0.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each of the ten slots, fills that slot's dataset with per-account balances up to the end
    ''' of the picked month. It then works out the slot's surplus, reserve, unrealized balance and
    ''' annualized figure from the form's settings.
    ''' </summary>
    Private Sub FillData()
        Dim gl1_name As String
        Dim gl2_name As String
        Dim gl3_name As String
        Dim year, month As Integer
        Dim start_date As DateTime
        Dim end_month_date As DateTime
        Dim end_month_day As String
        ' One Try covers all ten projects. A failure for one project shows a message and stops the
        ' loop, so every later project keeps whatever its arrays held before.
        Try
            year = 0
            month = 0
            year = DateAndTime.Year(DateTimePicker1.Value)
            month = DateAndTime.Month(DateTimePicker1.Value)
            ' Only the year and month come from the picker, so the chosen day does not matter.
            ' start_date and EndMonthDate_Report become the last day of that month; any day in
            ' April 2024 gives 2024-4-30.
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            start_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)
            Me.EndMonthDate_Report = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)
            ' Steps back one month and, below, moves to that month's last day, so 2024-4-30
            ' becomes 2024-03-31. AddMonths clamps the day first, so 2024-3-31 becomes 2024-02-29.
            end_month_date = start_date.AddMonths(-1)
            year = DateAndTime.Year(end_month_date)
            month = DateAndTime.Month(end_month_date)
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            end_month_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)

            ' Fill appends to an existing table of the same name, so each project's tables are
            ' cleared first. The ProcessData methods read Tables(0) and expect only this run's
            ' rows.
            dsProject1.Tables.Clear()
            dsProject2.Tables.Clear()
            dsProject3.Tables.Clear()
            dsProject4.Tables.Clear()
            dsProject5.Tables.Clear()
            dsProject6.Tables.Clear()
            dsProject7.Tables.Clear()
            dsProject8.Tables.Clear()
            dsProject9.Tables.Clear()
            dsProject10.Tables.Clear()
            ' Only the current-year fill clears BalanceSheet. FillData_LastYear leaves it alone,
            ' so current and prior-year rows accumulate in the same table, and FillData must run
            ' before any rows are added for a refresh.
            myDataSetProcessed.Tables("BalanceSheet").Clear()

            ' The per-account statement below returns each account's own debit flag as column
            ' debit, which the ProcessData methods use to choose the sign of the balance. Rows are
            ' ordered by g3.gl3_code_level. As in Get_NetSurplus_To, the WHERE conditions drop
            ' rows the left joins leave unmatched.
            Dim project_idx_array As Integer
            ' Exactly ten projects are read. project_id_array and every per-project array must
            ' hold at least ten slots, or indexing throws into the Catch above.
            For project_idx_array = 0 To 9
                ' Sums debit and credit per gl4 account for one project. Only posted, uncancelled
                ' transactions count, and document types 5, 6 and 12 are excluded. There is no
                ' lower date bound: everything dated up to and including @doc_date is summed.
                myCommand.CommandText = "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, " & _
                        "g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit " & _
                        "from trandet td left join tran t on td.idtran=t.idtran " & _
                        "left join gl4 g on td.idgl4=g.idgl4 " & _
                        "left join gl3 g3 on g.idgl3=g3.idgl3 " & _
                        "left join gl2 g2 on g3.idgl2=g2.idgl2 " & _
                        "left join gl1 g1 on g2.idgl1=g1.idgl1 " & _
                        "left join doc_type dt on t.iddoc_type=dt.iddoc_type " & _
                        "where(t.idproject = @idproject) and " & _
                        "g.idproject = @idproject " & _
                        "and t.posted='1' and t.cancelled='0' " & _
                        "and (g1.idgl1=4 or g1.idgl1=5) " & _
                        "and (t.doc_date <= @doc_date " & _
                        "and t.iddoc_type <> '5' and t.iddoc_type <> '6' and t.iddoc_type <> '12') group by g.idgl4 order by g3.gl3_code_level"
                ' The command object is shared by every iteration and by the last-year fill, so
                ' the previous project's parameters are removed before this one's are added.
                myCommand.Parameters.Clear()
                ' A slot whose id stayed 0 in Fill_Project is queried with '0' like any other.
                myCommand.Parameters.AddWithValue("@idproject", CStr(project_id_array(project_idx_array)))
                ' start_date is the last day of the chosen month, so that whole month is included.
                myCommand.Parameters.AddWithValue("@doc_date", Format(start_date, "yyyy-MM-dd"))
                ' Repointed on every pass because Fill_Project and FillData_LastYear share this
                ' adapter and command.
                myAdapter.SelectCommand = myCommand
                ' Slots 0 to 9 map to dsProject1 to dsProject10, and each dataset receives one
                ' table named after its slot.
                Select Case project_idx_array
                    Case 0
                        ' With the tables cleared above, this Fill creates project1 as the set's
                        ' only table, which ProcessData_Project1 reads as Tables(0).
                        myAdapter.Fill(dsProject1, "project1")
                    Case 1
                        myAdapter.Fill(dsProject2, "project2")
                    Case 2
                        myAdapter.Fill(dsProject3, "project3")
                    Case 3
                        myAdapter.Fill(dsProject4, "project4")
                    Case 4
                        myAdapter.Fill(dsProject5, "project5")
                    Case 5
                        myAdapter.Fill(dsProject6, "project6")
                    Case 6
                        myAdapter.Fill(dsProject7, "project7")
                    Case 7
                        myAdapter.Fill(dsProject8, "project8")
                    Case 8
                        myAdapter.Fill(dsProject9, "project9")
                    Case 9
                        myAdapter.Fill(dsProject10, "project10")
                End Select

                ' Stored by slot index, so slot k of every per-project array belongs to
                ' project_id_array(k).
                ProjectNetSurplus(project_idx_array) = Get_NetSurplus(project_id_array(project_idx_array))

                ' When the project's reserve flag is off, the reserve is zero and NetAfterGRF
                ' equals the surplus.
                If (GRF_Value(project_idx_array) = True) Then
                    ' The percentage is applied to the surplus whatever its sign, so a deficit
                    ' yields a negative reserve. Example: 10 and a surplus of 250,000 give a
                    ' reserve of 25,000 and NetAfterGRF of 225,000.
                    GRF_Current_YTD_Balance(project_idx_array) = NumericUpDownGRFPercent.Value / 100 * ProjectNetSurplus(project_idx_array)
                Else
                    ' A slot without a GRF account gets no reserve.
                    GRF_Current_YTD_Balance(project_idx_array) = 0
                End If
                ' Example with a deficit: a surplus of -40,000 at 10 percent gives a reserve of
                ' -4,000 and NetAfterGRF of -36,000.
                NetAfterGRF(project_idx_array) = ProjectNetSurplus(project_idx_array) - GRF_Current_YTD_Balance(project_idx_array)

                ' The account id comes from the slot's setting and is looked up under that slot's
                ' project id; an empty id gives 0. For the sum below, NetAfterGRF of 225,000 plus
                ' an unrealized balance of 25,000 gives NetAfterUnrealized of 250,000.
                Net_Unrealized_Current_YTD_Balance(project_idx_array) = Get_Net_Unrealized_Balance(CStr(project_id_array(project_idx_array)), Unrealized_Id(project_idx_array))
                ' Unrealized balances are added after the reserve, so the reserve percentage never
                ' applies to them.
                NetAfterUnrealized(project_idx_array) = NetAfterGRF(project_idx_array) + Net_Unrealized_Current_YTD_Balance(project_idx_array)

                ' Annualizes the net after the reserve, before unrealized balances are added.
                ' Example: 225,000 with NumberOfMonths = 9 gives 225,000 × 12 / 9 = 300,000. A
                ' NumberOfMonths of zero throws here, and the Catch stops this and every later
                ' project.
                Annualized(project_idx_array) = (NetAfterGRF(project_idx_array) * 12) / NumberOfMonths
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prior-year twin of FillData. It runs the same per-account query and computes the same slot
    ''' figures for the picked month one year earlier, writing them to the _Last datasets and
    ''' arrays.
    ''' </summary>
    Private Sub FillData_LastYear()
        Dim gl1_name As String
        Dim gl2_name As String
        Dim gl3_name As String
        Dim year, month As Integer
        Dim start_date As DateTime
        Dim end_month_date As DateTime
        Dim end_month_day As String
        Try

            year = 0
            month = 0
            ' Same month one year earlier. DaysInMonth is taken for that earlier year, so February
            ' 2024 gives 2023-2-28 for the prior period.
            year = DateAndTime.Year(DateTimePicker1.Value) - 1
            month = DateAndTime.Month(DateTimePicker1.Value)
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            start_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)
            Me.LastYearMonthDate_Report = start_date

            ' The month before, at its last day: 2023-4-30 gives 2023-03-31.
            end_month_date = start_date.AddMonths(-1)
            year = DateAndTime.Year(end_month_date)
            month = DateAndTime.Month(end_month_date)
            end_month_day = System.DateTime.DaysInMonth(year, month).ToString
            end_month_date = CDate(year.ToString + "-" + month.ToString + "-" + end_month_day)

            ' Clearing keeps a previous run's prior-year table out of Tables(0), since Fill would
            ' otherwise append to it.
            dsProject1_Last.Tables.Clear()
            dsProject2_Last.Tables.Clear()
            dsProject3_Last.Tables.Clear()
            dsProject4_Last.Tables.Clear()
            dsProject5_Last.Tables.Clear()
            dsProject6_Last.Tables.Clear()
            dsProject7_Last.Tables.Clear()
            dsProject8_Last.Tables.Clear()
            dsProject9_Last.Tables.Clear()
            dsProject10_Last.Tables.Clear()

            Dim project_idx_array As Integer
            ' Mirrors FillData's loop. A failure in any slot ends it, and later _Last slots keep
            ' their values from the previous run.
            For project_idx_array = 0 To 9
                ' Same statement as FillData's, bound to the prior-year month end, so both periods
                ' sum all history up to their own end date.
                myCommand.CommandText = "select g.idgl4, g1.gl1_name,g2.gl2_name,g3.gl3_name, g.gl4_code,g.gl4_name,sum(td.debit) as total_debit, sum(td.credit) as total_credit, " & _
                        "g2.nolevel as gl2_nolevel, g3.nolevel as gl3_nolevel, g.debit " & _
                        "from trandet td left join tran t on td.idtran=t.idtran " & _
                        "left join gl4 g on td.idgl4=g.idgl4 " & _
                        "left join gl3 g3 on g.idgl3=g3.idgl3 " & _
                        "left join gl2 g2 on g3.idgl2=g2.idgl2 " & _
                        "left join gl1 g1 on g2.idgl1=g1.idgl1 " & _
                        "left join doc_type dt on t.iddoc_type=dt.iddoc_type " & _
                        "where(t.idproject = @idproject) and " & _
                        "g.idproject = @idproject " & _
                        "and t.posted='1' and t.cancelled='0' " & _
                        "and (g1.idgl1=4 or g1.idgl1=5) " & _
                        "and (t.doc_date <= @doc_date " & _
                        "and t.iddoc_type <> '5' and t.iddoc_type <> '6' and t.iddoc_type <> '12') group by g.idgl4 order by g3.gl3_code_level"
                ' Clears the parameters left on the shared command by FillData's last slot or by
                ' the previous pass.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", CStr(project_id_array(project_idx_array)))
                ' Here start_date is the prior-year month end, for example 2023-04-30 for any day
                ' picked in April 2024.
                myCommand.Parameters.AddWithValue("@doc_date", Format(start_date, "yyyy-MM-dd"))
                myAdapter.SelectCommand = myCommand
                ' The _Last datasets reuse the table names project1 to project10. They stay
                ' separate because each table lives in its own DataSet.
                Select Case project_idx_array
                    Case 0
                        ' This fresh project1 table is dsProject1_Last's only table, and
                        ' ProcessData_Project1_Last reads it as Tables(0).
                        myAdapter.Fill(dsProject1_Last, "project1")
                    Case 1
                        myAdapter.Fill(dsProject2_Last, "project2")
                    Case 2
                        myAdapter.Fill(dsProject3_Last, "project3")
                    Case 3
                        myAdapter.Fill(dsProject4_Last, "project4")
                    Case 4
                        myAdapter.Fill(dsProject5_Last, "project5")
                    Case 5
                        myAdapter.Fill(dsProject6_Last, "project6")
                    Case 6
                        myAdapter.Fill(dsProject7_Last, "project7")
                    Case 7
                        myAdapter.Fill(dsProject8_Last, "project8")
                    Case 8
                        myAdapter.Fill(dsProject9_Last, "project9")
                    Case 9
                        myAdapter.Fill(dsProject10_Last, "project10")
                End Select

                ' Sums all entries up to the prior-year month end, using the same query as the
                ' current year.
                ProjectNetSurplus_Last(project_idx_array) = Get_NetSurplus_LastYear(project_id_array(project_idx_array))

                ' The reserve flag, unrealized id and NumberOfMonths are shared with the current
                ' year, so both periods use the same settings and divisor.
                If (GRF_Value(project_idx_array) = True) Then
                    ' Example: 10 percent of a prior-year surplus of 180,000 gives a reserve of
                    ' 18,000.
                    GRF_Current_YTD_Balance_Last(project_idx_array) = NumericUpDownGRFPercent.Value / 100 * ProjectNetSurplus_Last(project_idx_array)
                Else
                    GRF_Current_YTD_Balance_Last(project_idx_array) = 0
                End If
                ' Continuing the example, 180,000 less 18,000 gives 162,000.
                NetAfterGRF_Last(project_idx_array) = ProjectNetSurplus_Last(project_idx_array) - GRF_Current_YTD_Balance_Last(project_idx_array)

                ' Same configured account, from January 1 to the month end one year earlier.
                Net_Unrealized_Current_YTD_Balance_Last(project_idx_array) = Get_Net_Unrealized_Balance_Last(CStr(project_id_array(project_idx_array)), Unrealized_Id(project_idx_array))
                ' Continuing the example, 162,000 plus an unrealized balance of 8,000 gives
                ' 170,000.
                NetAfterUnrealized_Last(project_idx_array) = NetAfterGRF_Last(project_idx_array) + Net_Unrealized_Current_YTD_Balance_Last(project_idx_array)

                ' With NumberOfMonths at 9, 162,000 × 12 / 9 = 216,000. A zero divisor throws and
                ' ends the prior-year loop.
                Annualized_Last(project_idx_array) = (NetAfterGRF_Last(project_idx_array) * 12) / NumberOfMonths
            Next
        Catch ex As Exception
            ' Shows the message. Slots after the failure keep their previous prior-year values.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Seeds BalanceSheet with one amount-free row per consolidated title from dtConsolidated. The
    ''' amount rows come later from the ProcessData_Project methods.
    ''' </summary>
    Private Sub ProcessData_Title()

        Dim tableAccountTitle As DataTable
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            ' Works on dtConsolidated itself and reads only its gl1_name and consolidated_title
            ' columns.
            tableAccountTitle = dtConsolidated
            With tableAccountTitle
                ' An empty title table adds nothing.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' Adds one row per consolidated title with no amounts, so every title is
                        ' present in BalanceSheet even when no project posts to it. The title is
                        ' stored in the gl3_name column.
                        rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                        rowBalanceSheet("gl1_name") = .Rows(i).Item("gl1_name")
                        rowBalanceSheet("gl3_name") = .Rows(i).Item("consolidated_title")
                        ' Amount rows added later fill gl1_name and gl3_name the same way, from
                        ' dtConsolidated_Detail.
                        myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                    Next
                End If
            End With
        Catch ex As Exception
            ' An error is shown and the remaining titles are skipped; rows already added stay.
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Turns dsProject1's account balances into BalanceSheet rows and adds project 1's figures to
    ''' the report totals. column_position (1 to 10) chooses which projectN column receives the
    ''' amount; any other value fills only total_amount.
    ''' </summary>
    Private Sub ProcessData_Project1(ByVal column_position As Integer)
        Dim idgl4 As String
        ' Read from gl4.debit for the account: True means the balance is debits less credits, and
        ' False means credits less debits.
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            ' This local hides the form-level myTable for the rest of the method.
            Dim myTable As DataTable
            ' Tables(0) is the project1 table from FillData. If the fill never reached this slot,
            ' the set has no table, Tables(0) throws, and the Catch shows the message.
            myTable = dsProject1.Tables(0)
            With myTable
                ' With no account rows the totals block below is skipped too, so this slot adds
                ' nothing to any total.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        ' A DBNull flag or sum fails its conversion and ends the method at the
                        ' Catch, keeping any rows already added.
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Both branches give a positive figure for a normal balance. An expense
                        ' account with debits of 3,000,000 and credits of 500,000 gives 2,500,000,
                        ' and an income account with credits of 900,000 and debits of 100,000
                        ' gives 800,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Scales by one millionth and rounds to six places: 2,500,000 becomes 2.5,
                        ' and 1,234,567.89 becomes 1.234568.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        ' Accounts that round to zero, such as one netting to 0.3, add no row.
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Looks up the account's consolidated mapping by id, with the id
                            ' quoted inside the filter expression; only the first match is used.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            ' An account with no mapping adds no row. The totals below do not
                            ' depend on the mapping, since they take the slot's figures from
                            ' FillData.
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                ' The consolidated title goes into gl3_name, the column that
                                ' ProcessData_Title also uses for titles.
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Above 5 the amount goes to other_total_amount, otherwise to
                                ' total_amount. A position of 6 therefore leaves total_amount
                                ' empty in this row.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Positions 1 to 10 also copy the amount into the matching
                                ' projectN column. Any other position sets only the total column
                                ' chosen above, so 0 fills total_amount and 11 fills
                                ' other_total_amount.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account; rows that share a title are not
                                ' merged here.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject1.
                    If column_position > 5 Then
                        ' These add slot 0's figures from FillData, which are not scaled like the
                        ' row amounts, once per call. Calling the method twice in one run counts
                        ' the slot twice.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(0)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(0)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(0)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(0)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(0)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(0)
                    Else
                        ' Example: two main projects with surpluses of 120,000 and 80,000 bring
                        ' ProjectNetSurplus_Total from 0 to 200,000.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(0)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(0)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(0)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(0)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(0)
                        Annualized_Total = Annualized_Total + Annualized(0)
                    End If

                End If
            End With
        Catch ex As Exception
            ' A failure mid-loop keeps the rows already added and skips the totals.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject1 and slot 0.
    ''' </summary>
    Private Sub ProcessData_Project1_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year table that FillData_LastYear put in dsProject1_Last. With no
            ' such table, Tables(0) throws into the Catch.
            myTable = dsProject1_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same one-millionth scaling and six-place rounding as the
                        ' current-year rows, so both years' columns share one unit.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Prior-year amounts go only to total_amount_last or
                                ' other_total_amount_last. No projectN column is set, so these
                                ' rows leave the per-project columns empty.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' Added as its own row, so a title's current and prior-year
                                ' amounts sit in separate BalanceSheet rows.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' The split at 5 matches the current-year method. Passing a slot the same
                    ' position in both calls keeps its two years in matching total groups.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(0)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(0)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(0)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(0)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(0)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(0)
                    Else
                        ' Adds slot 0's prior-year figures, unscaled, once per call.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(0)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(0)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(0)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(0)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(0)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(0)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Shows the message. Rows added before the error stay, and the totals are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject2. The steps match ProcessData_Project1, with slot 1's
    ''' figures added to the totals.
    ''' </summary>
    Private Sub ProcessData_Project2(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project2 table that FillData filled for slot 1; a missing table throws
            ' into the Catch.
            myTable = dsProject2.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' The sign follows the account's debit flag. A credit-normal account with
                        ' credits of 450,000 and debits of 50,000 gives 400,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' After scaling and rounding, 400,000 becomes 0.4.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Accounts without a mapping are skipped here, whatever their amount.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Called with 2, the amount lands in total_amount; called with 7,
                                ' it would land in other_total_amount.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' With 2 the amount is also copied to project2. The column follows
                                ' column_position, not the dataset number.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Each mapped account adds its own row.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject2.
                    If column_position > 5 Then
                        ' Slot 1's figures go to the other totals when column_position is above 5.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(1)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(1)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(1)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(1)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(1)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(1)
                    Else
                        ' Otherwise slot 1's figures are added to the main totals, once per call.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(1)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(1)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(1)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(1)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(1)
                        Annualized_Total = Annualized_Total + Annualized(1)
                    End If

                End If
            End With
        Catch ex As Exception
            ' Rows already added stay, and the totals are skipped if the loop failed.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject2 and slot 1.
    ''' </summary>
    Private Sub ProcessData_Project2_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project2 table that FillData_LastYear filled for slot 1.
            myTable = dsProject2_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: a prior-year balance of 75,000 becomes 0.075.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' The same mapping table serves both years, so an account maps to the
                            ' same title in each.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Positions above 5 fill other_total_amount_last; the rest fill
                                ' total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' The row carries the title and a prior-year amount only.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1's prior-year figures, split at 5 like the current-year call.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(1)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(1)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(1)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(1)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(1)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(1)
                    Else
                        ' Added to the main prior-year totals once per call.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(1)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(1)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(1)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(1)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(1)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(1)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A failure keeps earlier rows and skips the prior-year totals.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject3, adding slot 2's figures to the totals; otherwise the steps
    ''' match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project3(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project3 table that FillData filled for slot 2.
            myTable = dsProject3.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Debit-normal accounts subtract credits from debits: debits of 600,000
                        ' and credits of 150,000 give 450,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' 450,000 scales to 0.45.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' If the detail table lists the account more than once, the first
                            ' mapping row wins.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' The total column is chosen by column_position alone, so slot 2
                                ' can be shown in either group.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Sets the projectN column for positions 1 to 10; any other
                                ' position sets only the total.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Each mapped, nonzero account adds one row.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject3.
                    If column_position > 5 Then
                        ' Above position 5, slot 2's figures (index 2 of each array) go to the
                        ' other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(2)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(2)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(2)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(2)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(2)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(2)
                    Else
                        ' Otherwise they go to the main totals: a slot 2 reserve of 12,000 raises
                        ' GRF_Current_YTD_Balance_Total by 12,000.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(2)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(2)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(2)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(2)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(2)
                        Annualized_Total = Annualized_Total + Annualized(2)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay and the totals are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject3 and slot 2.
    ''' </summary>
    Private Sub ProcessData_Project3_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project3 table for slot 2.
            myTable = dsProject3_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' A raw amount of 0.4 scales to 0.0000004, rounds to 0 at six places, and
                        ' is dropped.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping lookup as the current-year method.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Prior-year amounts never reach the projectN columns.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Above position 5, slot 2's prior-year figures go to the other prior-year
                    ' totals.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(2)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(2)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(2)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(2)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(2)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(2)
                    Else
                        ' Otherwise they go to the main prior-year totals, once per call.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(2)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(2)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(2)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(2)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(2)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(2)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Shows the message and keeps rows added before the error.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject4, adding slot 3's figures to the totals; otherwise the steps
    ''' match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project4(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project4 table from FillData for slot 3.
            myTable = dsProject4.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Example: debits of 1,000,000 and credits of 1,000,000 net to 0, so the
                        ' account adds no row.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Negative balances keep their sign: -250,000 becomes -0.25.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' The filter matches the idgl4 column of dtConsolidated_Detail against
                            ' this account's id.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' A position above 5 moves the amount out of the main total
                                ' column.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 4 also writes project4.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row for this account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject4.
                    If column_position > 5 Then
                        ' Above position 5, slot 3's figures go to the other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(3)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(3)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(3)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(3)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(3)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(3)
                    Else
                        ' Otherwise they go to the main totals: an Annualized of 300,000 for slot
                        ' 3 adds 300,000 to Annualized_Total.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(3)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(3)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(3)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(3)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(3)
                        Annualized_Total = Annualized_Total + Annualized(3)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay and the totals are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject4 and slot 3.
    ''' </summary>
    Private Sub ProcessData_Project4_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project4 table from FillData_LastYear for slot 3.
            myTable = dsProject4_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same scaling and rounding as the current-year figures.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Unmapped accounts add no prior-year row.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' The position decides the prior-year total column just as it
                                ' decides the current one.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' Adds a row with only the title and the prior-year amount.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 3's prior-year figures, split at 5.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(3)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(3)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(3)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(3)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(3)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(3)
                    Else
                        ' Added to the main prior-year totals once per call.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(3)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(3)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(3)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(3)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(3)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(3)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Shows the message; the prior-year totals are skipped if the loop failed.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject5, adding slot 4's figures to the totals; otherwise the steps
    ''' match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project5(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project5 table that FillData filled for slot 4, the last slot taken from
            ' the main combos in Fill_Project's order.
            myTable = dsProject5.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' The sign comes from the account's debit flag: a debit-normal account
                        ' with debits of 820,000 and credits of 20,000 gives 800,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' 800,000 scales to 0.8.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Only accounts present in dtConsolidated_Detail reach BalanceSheet.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 5 keeps the amount in total_amount; 6 is the first
                                ' position that switches to other_total_amount.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 5 also writes project5.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject5.
                    If column_position > 5 Then
                        ' Above position 5, slot 4's figures go to the other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(4)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(4)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(4)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(4)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(4)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(4)
                    Else
                        ' Otherwise they go to the main totals. When the five main slots are
                        ' called with positions 1 to 5, the main totals sum slots 0 to 4.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(4)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(4)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(4)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(4)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(4)
                        Annualized_Total = Annualized_Total + Annualized(4)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject5 and slot 4.
    ''' </summary>
    Private Sub ProcessData_Project5_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project5 table for slot 4.
            myTable = dsProject5_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: a prior-year balance of -1,500,000 becomes -1.5.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping lookup as the current year.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 5 fills total_amount_last; 6 and above fill
                                ' other_total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' Rows added here carry the title but no current-year amount.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 4's prior-year figures, split at 5.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(4)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(4)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(4)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(4)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(4)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(4)
                    Else
                        ' The main prior-year totals gain slot 4's figures once per call.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(4)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(4)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(4)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(4)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(4)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(4)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A failure keeps earlier rows and skips the totals.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject6, adding slot 5's figures to the totals. Slot 5 carries the
    ''' first other-project combo's name, but which totals it joins depends only on column_position.
    ''' </summary>
    Private Sub ProcessData_Project6(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project6 table that FillData filled for slot 5.
            myTable = dsProject6.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' Credit-normal accounts subtract debits from credits: credits of
                        ' 2,000,000 and debits of 250,000 give 1,750,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' 1,750,000 scales to 1.75.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' The first mapping row for the account supplies both gl1_name and the
                            ' title.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' With position 6 the amount goes to other_total_amount, and
                                ' total_amount stays empty.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 6 also writes project6.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject6.
                    If column_position > 5 Then
                        ' Above position 5, slot 5's figures join the other totals: a slot 5
                        ' surplus of 70,000 adds 70,000 to ProjectNetSurplus_Total_Other.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(5)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(5)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(5)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(5)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(5)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(5)
                    Else
                        ' At position 5 or below, the same figures join the main totals instead.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(5)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(5)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(5)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(5)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(5)
                        Annualized_Total = Annualized_Total + Annualized(5)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay and the totals are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject6 and slot 5.
    ''' </summary>
    Private Sub ProcessData_Project6_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project6 table from FillData_LastYear for slot 5.
            myTable = dsProject6_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Scaled and rounded like the current-year amounts.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Unmapped accounts are left out.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 6 or above sends the prior-year amount to
                                ' other_total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' Adds a separate prior-year row.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Above position 5, slot 5's prior-year figures go to the other prior-year
                    ' totals.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(5)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(5)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(5)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(5)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(5)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(5)
                    Else
                        ' Otherwise they go to the main prior-year totals.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(5)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(5)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(5)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(5)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(5)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(5)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Shows the message; the totals are skipped if the loop failed.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject7, adding slot 6's figures to the totals; otherwise the steps
    ''' match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project7(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project7 table that FillData filled for slot 6.
            myTable = dsProject7.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' A debit-normal account with more credits than debits gives a negative
                        ' amount, which is kept.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 45,678,901.23 scales to 45.678901.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Looks up the title for this account id.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 7 puts the amount in other_total_amount.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 7 also writes project7.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject7.
                    If column_position > 5 Then
                        ' Above position 5, slot 6's figures go to the other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(6)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(6)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(6)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(6)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(6)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(6)
                    Else
                        ' Otherwise they go to the main totals, once per call.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(6)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(6)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(6)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(6)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(6)
                        Annualized_Total = Annualized_Total + Annualized(6)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject7 and slot 6.
    ''' </summary>
    Private Sub ProcessData_Project7_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project7 table for slot 6.
            myTable = dsProject7_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same scaling and rounding as the current-year rows.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping lookup as the current year.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Above 5 the prior-year amount fills other_total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' The row carries only the title and the prior-year amount.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Above position 5, slot 6's prior-year figures go to the other prior-year
                    ' totals.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(6)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(6)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(6)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(6)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(6)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(6)
                    Else
                        ' Otherwise they go to the main prior-year totals.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(6)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(6)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(6)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(6)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(6)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(6)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A failure keeps earlier rows and skips the totals.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject8, adding slot 7's figures to the totals; otherwise the steps
    ''' match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project8(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project8 table that FillData filled for slot 7.
            myTable = dsProject8.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' An income account with credits of 5,000,000 and debits of 0 gives
                        ' 5,000,000.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' 5,000,000 scales to 5.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Accounts missing from the mapping add no row.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 8 puts the amount in other_total_amount.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 8 also writes project8.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject8.
                    If column_position > 5 Then
                        ' Above position 5, slot 7's figures go to the other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(7)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(7)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(7)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(7)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(7)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(7)
                    Else
                        ' Otherwise they go to the main totals, once per call.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(7)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(7)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(7)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(7)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(7)
                        Annualized_Total = Annualized_Total + Annualized(7)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay and the totals are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject8 and slot 7.
    ''' </summary>
    Private Sub ProcessData_Project8_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project8 table for slot 7.
            myTable = dsProject8_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same scaling and six-place rounding.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping table as the current year.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Above 5 the amount fills other_total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' Adds a separate prior-year row.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Above position 5, slot 7's prior-year figures go to the other prior-year
                    ' totals.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(7)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(7)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(7)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(7)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(7)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(7)
                    Else
                        ' Otherwise they go to the main prior-year totals.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(7)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(7)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(7)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(7)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(7)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(7)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Shows the message.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject9, adding slot 8's figures to the totals; otherwise the steps
    ''' match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project9(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project9 table that FillData filled for slot 8.
            myTable = dsProject9.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' The debit flag decides which side is subtracted.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 999,999.9 scales to 0.9999999 and rounds to 1.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Looks up the title for this account id.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 9 puts the amount in other_total_amount.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 9 also writes project9.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject9.
                    If column_position > 5 Then
                        ' Above position 5, slot 8's figures go to the other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(8)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(8)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(8)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(8)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(8)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(8)
                    Else
                        ' Otherwise they go to the main totals, once per call.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(8)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(8)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(8)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(8)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(8)
                        Annualized_Total = Annualized_Total + Annualized(8)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject9 and slot 8.
    ''' </summary>
    Private Sub ProcessData_Project9_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project9 table for slot 8.
            myTable = dsProject9_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same scaling and rounding as the current year.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping lookup.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Above 5 the amount fills other_total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' The row carries only the title and the prior-year amount.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Above position 5, slot 8's prior-year figures go to the other prior-year
                    ' totals.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(8)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(8)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(8)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(8)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(8)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(8)
                    Else
                        ' Otherwise they go to the main prior-year totals.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(8)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(8)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(8)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(8)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(8)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(8)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A failure keeps earlier rows and skips the totals.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Current-year rows for dsProject10, adding slot 9's figures to the totals; otherwise the
    ''' steps match ProcessData_Project1.
    ''' </summary>
    Private Sub ProcessData_Project10(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the project10 table that FillData filled for slot 9, the last slot.
            myTable = dsProject10.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        ' The debit flag decides which side is subtracted, as in every ProcessData
                        ' method.
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Example: 12,000,000 scales to 12.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Accounts without a mapping are skipped.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Position 10 puts the amount in other_total_amount.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount") = total_amount
                                Else
                                    rowBalanceSheet("total_amount") = total_amount
                                End If
                                ' Position 10 writes project10, the highest column this Select
                                ' handles.
                                Select Case column_position
                                    Case 1
                                        rowBalanceSheet("project1") = total_amount
                                    Case 2
                                        rowBalanceSheet("project2") = total_amount
                                    Case 3
                                        rowBalanceSheet("project3") = total_amount
                                    Case 4
                                        rowBalanceSheet("project4") = total_amount
                                    Case 5
                                        rowBalanceSheet("project5") = total_amount
                                    Case 6
                                        rowBalanceSheet("project6") = total_amount
                                    Case 7
                                        rowBalanceSheet("project7") = total_amount
                                    Case 8
                                        rowBalanceSheet("project8") = total_amount
                                    Case 9
                                        rowBalanceSheet("project9") = total_amount
                                    Case 10
                                        rowBalanceSheet("project10") = total_amount
                                End Select
                                ' Adds one row per mapped account.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Slot 1 is used whatever column_position is, because this method always reads
                    ' dsProject10.
                    If column_position > 5 Then
                        ' Above position 5, slot 9's figures go to the other totals.
                        ProjectNetSurplus_Total_Other = ProjectNetSurplus_Total_Other + ProjectNetSurplus(9)
                        GRF_Total_Other = GRF_Total_Other + GRF_Current_YTD_Balance(9)
                        NetAfterGRF_Total_Other = NetAfterGRF_Total_Other + NetAfterGRF(9)
                        Net_Unrealized_Total_Other = Net_Unrealized_Total_Other + Net_Unrealized_Current_YTD_Balance(9)
                        NetAfterUnrealized_Total_Other = NetAfterUnrealized_Total_Other + NetAfterUnrealized(9)
                        Annualized_Total_Other = Annualized_Total_Other + Annualized(9)
                    Else
                        ' Otherwise they go to the main totals, once per call.
                        ProjectNetSurplus_Total = ProjectNetSurplus_Total + ProjectNetSurplus(9)
                        GRF_Current_YTD_Balance_Total = GRF_Current_YTD_Balance_Total + GRF_Current_YTD_Balance(9)
                        NetAfterGRF_Total = NetAfterGRF_Total + NetAfterGRF(9)
                        Net_Unrealized_Current_YTD_Balance_Total = Net_Unrealized_Current_YTD_Balance_Total + Net_Unrealized_Current_YTD_Balance(9)
                        NetAfterUnrealized_Total = NetAfterUnrealized_Total + NetAfterUnrealized(9)
                        Annualized_Total = Annualized_Total + Annualized(9)
                    End If

                End If
            End With
        Catch ex As Exception
            ' On failure, rows already added stay and the totals are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as ProcessData_Project1_Last, for dsProject10 and slot 9.
    ''' </summary>
    Private Sub ProcessData_Project10_Last(ByVal column_position As Integer)
        Dim idgl4 As String
        Dim debitORcredit As Boolean
        Dim total_debit, total_credit, total_amount As Double
        Dim dtrAccountValue As DataRow()
        Dim dtrConsolidated As DataRow()
        Dim gl1_name, consolidated_title As String
        Dim rowBalanceSheet As DataRow
        Dim i As Integer
        Try

            Dim myTable As DataTable
            ' Reads the prior-year project10 table for slot 9.
            myTable = dsProject10_Last.Tables(0)
            With myTable
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        idgl4 = .Rows(i).Item("idgl4")
                        debitORcredit = .Rows(i).Item("debit")
                        total_debit = .Rows(i).Item("total_debit")
                        total_credit = .Rows(i).Item("total_credit")

                        total_amount = 0
                        If debitORcredit = True Then
                            total_amount = total_debit - total_credit
                        Else
                            total_amount = total_credit - total_debit
                        End If

                        ' Uses the same scaling and six-place rounding.
                        total_amount = Math.Round(total_amount * 0.000001, 6, MidpointRounding.AwayFromZero)
                        If total_amount <> 0 Then

                            consolidated_title = ""
                            ' Uses the same mapping table as the current year.
                            dtrConsolidated = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                            If dtrConsolidated.Count > 0 Then
                                rowBalanceSheet = myDataSetProcessed.BalanceSheet.NewRow
                                gl1_name = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl1_name") = dtrConsolidated(0).Item("gl1_name")
                                rowBalanceSheet("gl3_name") = dtrConsolidated(0).Item("consolidated_title")
                                ' Above 5 the amount fills other_total_amount_last.
                                If column_position > 5 Then
                                    rowBalanceSheet("other_total_amount_last") = total_amount
                                Else
                                    rowBalanceSheet("total_amount_last") = total_amount
                                End If
                                ' Adds a separate prior-year row.
                                myDataSetProcessed.BalanceSheet.Rows.Add(rowBalanceSheet)
                            End If
                        End If
                    Next

                    ' Above position 5, slot 9's prior-year figures go to the other prior-year
                    ' totals.
                    If column_position > 5 Then
                        ProjectNetSurplus_Last_Total_Other = ProjectNetSurplus_Last_Total_Other + ProjectNetSurplus_Last(9)
                        GRF_Last_Total_Other = GRF_Last_Total_Other + GRF_Current_YTD_Balance_Last(9)
                        NetAfterGRF_Last_Total_Other = NetAfterGRF_Last_Total_Other + NetAfterGRF_Last(9)
                        Net_Unrealized_Last_Total_Other = Net_Unrealized_Last_Total_Other + Net_Unrealized_Current_YTD_Balance_Last(9)
                        NetAfterUnrealized_Last_Total_Other = NetAfterUnrealized_Last_Total_Other + NetAfterUnrealized_Last(9)
                        Annualized_Last_Total_Other = Annualized_Last_Total_Other + Annualized_Last(9)
                    Else
                        ' Otherwise they go to the main prior-year totals, once per call.
                        ProjectNetSurplus_Last_Total = ProjectNetSurplus_Last_Total + ProjectNetSurplus_Last(9)
                        GRF_Current_YTD_Balance_Last_Total = GRF_Current_YTD_Balance_Last_Total + GRF_Current_YTD_Balance_Last(9)
                        NetAfterGRF_Last_Total = NetAfterGRF_Last_Total + NetAfterGRF_Last(9)
                        Net_Unrealized_Current_YTD_Balance_Last_Total = Net_Unrealized_Current_YTD_Balance_Last_Total + Net_Unrealized_Current_YTD_Balance_Last(9)
                        NetAfterUnrealized_Last_Total = NetAfterUnrealized_Last_Total + NetAfterUnrealized_Last(9)
                        Annualized_Last_Total = Annualized_Last_Total + Annualized_Last(9)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Shows the message; rows already added stay.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns an amount string into words. The whole part is read in groups of three digits with
    ''' Thousand to Trillion as place words, then the result ends in either " Pesos Only" or " and
    ''' NN/100 Pesos".
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        ' Index 1 is left unset, so the lowest group gets no place word. Indexes above 5 are also
        ' unset, so a sixth group would get none.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "
        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))
        ' Position of decimal place 0 if none.
        DecimalPlace = InStr(MyNumber, ".")

        ' Take the cents and set MyNumber to Dollar Amount.
        If DecimalPlace > 0 Then
            ' Pads with "00" and keeps the first two digits, so ".5" becomes "50". Digits past the
            ' second are dropped, not rounded.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            ' Keeps only the digits before the point, so "1234.5" leaves "1234" for the loop
            ' below.
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        ' Count starts at 1, the units group.
        Count = 1
        ' Takes three digits at a time from the right, each group one power of a thousand higher.
        ' For 1234.5 the cents are "50", then "234" gives "Two Hundred Thirty Four", then "1"
        ' gives "One Thousand". The result is "One Thousand Two Hundred Thirty Four and 50/100
        ' Pesos".
        Do While MyNumber <> ""
            ' Right takes the last three digits, or all of them when fewer remain. For "1234" the
            ' first pass reads "234".
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' An all-zero group returns "" from GetHundreds, so its place word is skipped. 1000000
            ' reads "One Million" with no "Thousand".
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                ' Drops the three digits just read, so "1234" becomes "1".
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            ' Moves to the next place word: Count 2 is Thousand and 3 is Million.
            Count = Count + 1
        Loop

        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' With no decimal point Cents is never set, and Nothing compares equal to "" here. A whole
        ' amount ends in " Pesos Only", and zero gives "No Pesos Only".
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                ' Cents stay as two digits over 100, so "05" gives " and 05/100 Pesos".
                Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' Joins the whole-number words and the cents text. For "123" the result is "One Hundred
        ' Twenty Three Pesos Only".
        SpellNumber = Dollars & Cents

    End Function

    ' Converts a number from 100-999 into text 
    Public Function GetHundreds(ByVal MyNumber As String) As String
        ' Result starts as Nothing, and concatenating onto it adds no text.
        Dim Result As String
        ' Returns "" for "000" so that empty groups add no words.
        If Val(MyNumber) = 0 Then Return ""
        ' Left-pads to three digits, so "5" becomes "005" and "45" becomes "045".
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)

        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            ' The first digit gives the hundreds word; "3" gives "Three Hundred ".
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero middle digit sends the last two digits to GetTens, which handles 10 to 99.
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            ' With a zero middle digit only the last digit is read, so "305" gives "Three Hundred
            ' Five".
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If

        GetHundreds = Result
    End Function

    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        ' Teens get their own word, so "14" gives "Fourteen" and no separate ones word is added.
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then ' If value between 10-19...
            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
                Case Else
            End Select
        Else ' If value between 20-99...
            ' Otherwise the first digit picks the tens word and the second adds the ones, so "47"
            ' gives "Forty Seven".
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
                ' A first digit of 0 matches no case and leaves Result empty, so "07" gives just
                ' "Seven".
                Case Else
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1)) ' Retrieve ones place.
        End If
        GetTens = Result
    End Function

    ''' <summary>
    ''' Maps one digit to its word. "0", an empty string or a non-digit gives an empty string,
    ''' because Val returns 0 for each of them.
    ''' </summary>
    Public Function GetDigit(ByVal Digit As String) As String
        Select Case Val(Digit)
            Case 1 : GetDigit = "One"
            Case 2 : GetDigit = "Two"
            Case 3 : GetDigit = "Three"
            Case 4 : GetDigit = "Four"
            Case 5 : GetDigit = "Five"
            Case 6 : GetDigit = "Six"
            Case 7 : GetDigit = "Seven"
            Case 8 : GetDigit = "Eight"
            Case 9 : GetDigit = "Nine"
            Case Else : GetDigit = ""
        End Select
    End Function

End Class
