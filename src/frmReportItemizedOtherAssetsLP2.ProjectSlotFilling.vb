' Builds the data for an itemized schedule of other assets and other liabilities, with ten report
' columns fed by ten project slots and a set of year-earlier totals. Fill_Project puts project ids
' into the slots, and Fill_Other_Assets and Fill_Other_Liabilities load the setup rows that name
' one account per slot for each title. FillData and FillData_LastYear then sum each slot's posted
' transactions per account up to a month end. ProcessProject joins the setup accounts to those
' sums, adds each nonzero line to myDataSetProcessed, and accumulates liabilities, equity and net
' surplus. The slots and setup tables must be filled before any ProcessProject call of a refresh.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportItemizedOtherAssetsLP2

    ''' <summary>
    ''' Other liabilities setup (frmOtherLiabilitiesSetup): one row per title with the account of
    ''' each project slot in project1_idgl4 to project10_idgl4, as dtOtherAssets.
    ''' </summary>
    Private dtOtherLiabilities As DataTable
    Private myAdapter As MySqlDataAdapter
    ''' <summary>
    ''' Receives the report lines. FillData clears its BalanceSheet table and ProcessProject appends
    ''' rows to it.
    ''' </summary>
    Private myDataSetProcessed As dsBalanceSheetConsolidated
    ''' <summary>
    ''' Slot index 0 to 9. A value of 0 marks an empty slot, which Fill_Slots skips and leaves with
    ''' an empty table and zero surplus.
    ''' </summary>
    Private project_id_array() As Integer
    ''' <summary>
    ''' Column headings, taken from the ten boxes' display text in the same order as the slots.
    ''' </summary>
    Private ProjectNameHeader() As String
    ''' <summary>
    ''' Per report column (index 0 = column 1): the project's liabilities and equity and its net
    ''' surplus to the report date; their sum is the column's total liabilities and equity.
    ''' </summary>
    Private Liabilities_Equity() As Decimal
    Private ProjectNetSurplus() As Decimal
    ''' <summary>
    ''' Sum over every current-year column of liabilities, equity and net surplus. ProcessProject
    ''' adds to it with +=, so it grows with each column processed.
    ''' </summary>
    Private Total_Liabilities_Equity As Decimal
    ''' <summary>
    ''' Same sum as Total_Liabilities_Equity, built from the year-earlier slot data only.
    ''' </summary>
    Private Total_Liabilities_Equity_Last As Decimal
    ''' <summary>
    ''' Always the last day of the picked month, so every transaction dated in that month is
    ''' included.
    ''' </summary>
    Private EndMonthDate_Report As Date
    Private LastYearMonthDate_Report As Date
    ''' <summary>
    ''' Per project slot: balances of the project's accounts to the report date (and a year earlier).
    ''' </summary>
    Private dsSlot(9) As DataTable
    ''' <summary>
    ''' Year-earlier counterpart of dsSlot, filled by FillData_LastYear and read when ProcessProject
    ''' runs with last_year True.
    ''' </summary>
    Private dsSlot_Last(9) As DataTable
    ''' <summary>
    ''' Per slot: credit minus debit over accounts whose idgl1 is 4 or higher. ProcessProject adds
    ''' this to the liabilities and equity total.
    ''' </summary>
    Private NetSurplusSlot(9) As Decimal
    Private NetSurplusSlot_Last(9) As Decimal
    Private printing_para As ModulePrintingSetup.PRINTING_SETUP_DATA
    Private signatories_para As ModulePrintingSetup.SIGNATORIES_SETUP_DATA
    ''' <summary>
    ''' Created once with the form, so every click of the setup button reopens the same dialog
    ''' instance.
    ''' </summary>
    Private fPrintingSetup As frmPrintingSetupPerReport = New frmPrintingSetupPerReport
    Private fSignatories As frmSignatories = New frmSignatories

    ''' <summary>
    ''' Builds the controls and the data holders, and joins the form's event methods.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The tables are created here, before Load, so the Clear calls in Fill_Other_Assets and
        ' Fill_Other_Liabilities always have an object to act on.
        dtOtherAssets = New DataTable
        dtOtherLiabilities = New DataTable
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
        myDataSetProcessed = New dsBalanceSheetConsolidated
        ' Each ReDim(9) gives ten entries, indexes 0 to 9, matching the ten slots and the ten
        ' boxes.
        ReDim project_id_array(9)
        ReDim ProjectNameHeader(9)
        ReDim Liabilities_Equity(9)
        ReDim ProjectNetSurplus(9)
        ReDim Project_Included(9)
        ' The Load and FormClosed handlers are attached here rather than with Handles, so they run
        ' only for instances built through this constructor.
        AddHandler Me.Load, AddressOf frmReportBalanceSheetConsolidated2LP_Load
        AddHandler Me.FormClosed, AddressOf frmReportItemizedOtherAssetsLP2_FormClosed
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to -1 empties the box. Get_Project_Values then marks that slot
    ''' "False", and FormClosed saves it as no selection.
    ''' </summary>
    Private Sub ButtonClear1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClear1.Click
        ComboBoxProject1.SelectedIndex = -1
    End Sub

    Private Sub ButtonClear2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClear2.Click
        ComboBoxProject2.SelectedIndex = -1
    End Sub

    Private Sub ButtonClear3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClear3.Click
        ComboBoxProject3.SelectedIndex = -1
    End Sub

    Private Sub ButtonClear4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClear4.Click
        ComboBoxProject4.SelectedIndex = -1
    End Sub

    Private Sub ButtonClear5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClear5.Click
        ComboBoxProject5.SelectedIndex = -1
    End Sub

    Private Sub ButtonOtherClear1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOtherClear1.Click
        ComboBoxOtherProject1.SelectedIndex = -1
    End Sub

    Private Sub ButtonOtherClear2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOtherClear2.Click
        ComboBoxOtherProject2.SelectedIndex = -1
    End Sub

    Private Sub ButtonOtherClear3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOtherClear3.Click
        ComboBoxOtherProject3.SelectedIndex = -1
    End Sub

    Private Sub ButtonOtherClear4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOtherClear4.Click
        ComboBoxOtherProject4.SelectedIndex = -1
    End Sub

    Private Sub ButtonOtherClear5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOtherClear5.Click
        ComboBoxOtherProject5.SelectedIndex = -1
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        fPrintingSetup.document_type_pass = "FINANCIAL CONDITION"
        fPrintingSetup.description_pass = "BALANCE SHEET"
        fPrintingSetup.ShowDialog()
    End Sub

    Private Sub ButtonSignatoriesSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSignatoriesSetup.Click
        fSignatories.document_pass = "FINANCIAL CONDITION"
        fSignatories.ShowDialog()
    End Sub

    ''' <summary>
    ''' Licence key entry for this report; with a valid key the report is no longer held to the
    ''' sample date.
    ''' </summary>
    Private Sub ButtonActivate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonActivate.Click
        ' LimitString is appended to the end of the balance query in Fill_Slots, so clearing it
        ' removes that extra clause from every later fill.
        If frmReportL_Licensekey.Licensed("Itemized Schedule of Other Assets/Liabilities", "licensekey_itemizedschedassets", AddressOf Check_License_Key_ItemizedScheduleOfAssets) Then
            LimitString = ""
        End If
    End Sub

    ''' <summary>
    ''' Projects in id order fill the ten slots; the headings are the chosen boxes' texts.
    ''' </summary>
    Private Sub Fill_Project()
        Try
            ' The box order sets the slot order: the five project boxes fill slots 0 to 4 and the
            ' five other project boxes fill slots 5 to 9.
            Dim combos() As ComboBox = {ComboBoxProject1, ComboBoxProject2, ComboBoxProject3, ComboBoxProject4, ComboBoxProject5, ComboBoxOtherProject1, ComboBoxOtherProject2, ComboBoxOtherProject3, ComboBoxOtherProject4, ComboBoxOtherProject5}
            For i As Integer = 0 To 9
                ' Every slot is reset to 0 first, so an earlier run cannot leave an id in a slot
                ' that this run does not fill.
                project_id_array(i) = 0
                ProjectNameHeader(i) = combos(i).Text
            Next
            Dim dt As New DataTable
            ' The ids here come from the project table, not from the boxes. Slot k gets the k-th
            ' project in ascending id order, whatever its box shows.
            ReportFill(dt, "SELECT idproject FROM project ORDER BY idproject ASC")
            ' With 13 projects only the first ten get slots. With 3 projects, slots 3 to 9 stay 0.
            ProjectNumber = Math.Min(dt.Rows.Count, 10)
            For k As Integer = 0 To ProjectNumber - 1
                project_id_array(k) = CInt(dt.Rows(k)("idproject"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the ten project boxes, each to its own table.
    ''' </summary>
    Private Sub FillData_Project()
        Try
            Dim combos() As ComboBox = {ComboBoxProject1, ComboBoxProject2, ComboBoxProject3, ComboBoxProject4, ComboBoxProject5, ComboBoxOtherProject1, ComboBoxOtherProject2, ComboBoxOtherProject3, ComboBoxOtherProject4, ComboBoxOtherProject5}
            For Each c As ComboBox In combos
                Dim dt As New DataTable
                ' A new table is filled for each box, so changing one box's selection does not
                ' move the others through a shared binding.
                ReportFill(dt, "SELECT idproject, project_name FROM project ORDER BY idproject")
                c.DataSource = dt
                c.DisplayMember = "project_name"
                c.ValueMember = "idproject"
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Fill_Other_Assets()
        Try
            ' Clear drops the old rows so a second refresh does not duplicate setup titles. The
            ' query then refills the table.
            dtOtherAssets.Clear()
            ReportFill(dtOtherAssets, "SELECT * FROM other_assets ORDER BY idother_assets")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Fill_Other_Liabilities()
        Try
            dtOtherLiabilities.Clear()
            ReportFill(dtOtherLiabilities, "SELECT * FROM other_liabilities ORDER BY idother_liabilities")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Balances to the end of the picked month of every account of each project (assets,
    ''' liabilities, equity), and each project's net surplus; forward balances (types 5, 6) left out.
    ''' </summary>
    Private Sub FillData()
        Dim y As Integer = Year(DateTimePicker1.Value)
        Dim m As Integer = Month(DateTimePicker1.Value)
        ' Date.DaysInMonth gives the right end of any month. For example, a February pick in a
        ' leap year gives the 29th.
        EndMonthDate_Report = New Date(y, m, Date.DaysInMonth(y, m))
        ' Clearing here removes the previous refresh's lines. FillData must therefore run before
        ' any ProcessProject call of the same refresh, or new lines would be wiped or mixed with
        ' old ones.
        myDataSetProcessed.Tables("BalanceSheet").Clear()
        Fill_Slots(EndMonthDate_Report, dsSlot, NetSurplusSlot)
    End Sub

    Private Sub FillData_LastYear()
        ' Same month one year earlier. A leap-year February pick becomes the 28th of the previous
        ' February, because DaysInMonth is applied to the earlier year.
        Dim y As Integer = Year(DateTimePicker1.Value) - 1
        Dim m As Integer = Month(DateTimePicker1.Value)
        LastYearMonthDate_Report = New Date(y, m, Date.DaysInMonth(y, m))
        Fill_Slots(LastYearMonthDate_Report, dsSlot_Last, NetSurplusSlot_Last)
    End Sub

    ''' <summary>
    ''' Arrays are reference types, so the tables and totals written into slots and net_surplus land
    ''' in the caller's own array (dsSlot or dsSlot_Last) even though it is passed ByVal.
    ''' </summary>
    Private Sub Fill_Slots(ByVal doc_date As Date, ByVal slots() As DataTable, ByVal net_surplus() As Decimal)
        Try
            For i As Integer = 0 To 9
                slots(i) = New DataTable
                net_surplus(i) = 0
                ' An empty slot still gets a fresh empty table and a zero surplus, so
                ' ProcessProject finds no lines rather than the last run's data.
                If project_id_array(i) = 0 Then Continue For
                ' One row per account, summing posted, uncancelled transactions of the slot's
                ' project up to doc_date. Document types 5 and 6 are excluded.
                ReportFill(slots(i), "SELECT g.idgl4, g.gl4_code, g.gl4_name, g1.idgl1, g1.gl1_name, g.debit, SUM(td.debit) AS total_debit, SUM(td.credit) AS total_credit" &
                    " FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN gl4 g ON td.idgl4=g.idgl4 LEFT JOIN gl3 g3 ON g.idgl3=g3.idgl3" &
                    " LEFT JOIN gl2 g2 ON g3.idgl2=g2.idgl2 LEFT JOIN gl1 g1 ON g2.idgl1=g1.idgl1" &
                    " WHERE t.idproject=@idproject AND t.posted='1' AND t.cancelled='0' AND t.doc_date <= @doc_date" &
                    " AND t.iddoc_type <> '5' AND t.iddoc_type <> '6' GROUP BY g.idgl4" & LimitString,
                    "@idproject", project_id_array(i), "@doc_date", doc_date)
                For Each r As DataRow In slots(i).Rows
                    ' Accounts with no gl1 row (NULL idgl1 through the LEFT JOINs) are skipped.
                    ' Example: a class-4 account with credits 5000 and debits 200, plus a class-5
                    ' account with debits 3000, gives 4800 - 3000 = 1800.
                    If Not IsDBNull(r("idgl1")) AndAlso CInt(r("idgl1")) >= 4 Then
                        net_surplus(i) += CDec(r("total_credit")) - CDec(r("total_debit"))
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the itemized lines of project slot (the setup's project(slot+1)_idgl4 accounts) to report
    ''' column (1 to 5 the projects, 6 to 10 the other projects), this year or a year earlier, and
    ''' the column's liabilities, equity and net surplus.
    ''' </summary>
    Private Sub ProcessProject(ByVal slot As Integer, ByVal column_position As Integer, ByVal last_year As Boolean)
        Try
            ' This is Nothing only if the matching fill has not yet run for this slot. In that
            ' case no lines and no totals are added.
            Dim balances As DataTable = If(last_year, dsSlot_Last(slot), dsSlot(slot))
            If balances Is Nothing Then Exit Sub
            ' For example, slot 0 reads column project1_idgl4 and slot 9 reads project10_idgl4 in
            ' both setup tables.
            Dim slot_column As String = "project" & (slot + 1).ToString & "_idgl4"
            For Each item As Object() In New Object() {New Object() {dtOtherAssets, "OTHER ASSETS", "other_assets_title"}, New Object() {dtOtherLiabilities, "OTHER LIABILITIES", "other_liabilities_title"}}
                Dim setup As DataTable = CType(item(0), DataTable)
                ' A setup table that was never filled has no columns. It is skipped instead of
                ' raising an error.
                If Not setup.Columns.Contains(slot_column) Then Continue For
                For Each s As DataRow In setup.Rows
                    If IsDBNull(s(slot_column)) Then Continue For
                    ' CLng turns the stored id into a numeric literal for the DataTable filter. A
                    ' setup row naming an account with no balance matches nothing.
                    For Each b As DataRow In balances.Select("idgl4 = " & CLng(s(slot_column)).ToString)
                        Dim amount As Decimal
                        ' The account's debit flag picks the normal side. Debits 1500 and credits
                        ' 400 give 1100 on a debit account and -1100 on a credit account.
                        If CBool(b("debit")) Then
                            amount = CDec(b("total_debit")) - CDec(b("total_credit"))
                        Else
                            amount = CDec(b("total_credit")) - CDec(b("total_debit"))
                        End If
                        If amount = 0 Then Continue For
                        Dim row As DataRow = myDataSetProcessed.BalanceSheet.NewRow
                        row("gl1_name") = item(1)
                        ' gl1_name carries the section heading and gl3_name carries the setup
                        ' row's title, so the report groups lines by section and then by title.
                        row("gl3_name") = s(CStr(item(2)))
                        row("gl4_code") = b("gl4_code")
                        row("gl4_name") = b("gl4_name")
                        ' Year-earlier lines fill only a total column. Current-year lines fill
                        ' both the projectN column and a total column. Columns above 5 use the
                        ' other_ totals.
                        If last_year Then
                            row(If(column_position > 5, "other_total_amount_last", "total_amount_last")) = amount
                        Else
                            row("project" & column_position.ToString) = amount
                            row(If(column_position > 5, "other_total_amount", "total_amount")) = amount
                        End If
                        myDataSetProcessed.BalanceSheet.Rows.Add(row)
                    Next
                Next
            Next

            Dim le_amount As Decimal = 0
            For Each b As DataRow In balances.Rows
                ' Classes 2 and 3 are summed credit minus debit. Credits 9000 and debits 1000 add
                ' 8000.
                If Not IsDBNull(b("idgl1")) AndAlso (CInt(b("idgl1")) = 2 OrElse CInt(b("idgl1")) = 3) Then
                    le_amount += CDec(b("total_credit")) - CDec(b("total_debit"))
                End If
            Next
            If last_year Then
                Total_Liabilities_Equity_Last += le_amount + NetSurplusSlot_Last(slot)
            Else
                ' column_position must be 1 to 10. Any other value makes the index fall outside 0
                ' to 9, which raises an error that the handler below reports.
                Liabilities_Equity(column_position - 1) = le_amount
                ProjectNetSurplus(column_position - 1) = NetSurplusSlot(slot)
                Total_Liabilities_Equity += le_amount + NetSurplusSlot(slot)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each ProcessDataN and ProcessDataN_Last pair fixes slot N-1 and passes the column through,
    ''' so one slot can be placed in any report column.
    ''' </summary>
    Private Sub ProcessData1(ByVal column_position As Integer)
        ProcessProject(0, column_position, False)
    End Sub

    Private Sub ProcessData1_Last(ByVal column_position As Integer)
        ProcessProject(0, column_position, True)
    End Sub

    Private Sub ProcessData2(ByVal column_position As Integer)
        ProcessProject(1, column_position, False)
    End Sub

    Private Sub ProcessData2_Last(ByVal column_position As Integer)
        ProcessProject(1, column_position, True)
    End Sub

    Private Sub ProcessData3(ByVal column_position As Integer)
        ProcessProject(2, column_position, False)
    End Sub

    Private Sub ProcessData3_Last(ByVal column_position As Integer)
        ProcessProject(2, column_position, True)
    End Sub

    Private Sub ProcessData4(ByVal column_position As Integer)
        ProcessProject(3, column_position, False)
    End Sub

    Private Sub ProcessData4_Last(ByVal column_position As Integer)
        ProcessProject(3, column_position, True)
    End Sub

    Private Sub ProcessData5(ByVal column_position As Integer)
        ProcessProject(4, column_position, False)
    End Sub

    Private Sub ProcessData5_Last(ByVal column_position As Integer)
        ProcessProject(4, column_position, True)
    End Sub

    Private Sub ProcessData6(ByVal column_position As Integer)
        ProcessProject(5, column_position, False)
    End Sub

    Private Sub ProcessData6_Last(ByVal column_position As Integer)
        ProcessProject(5, column_position, True)
    End Sub

    Private Sub ProcessData7(ByVal column_position As Integer)
        ProcessProject(6, column_position, False)
    End Sub

    Private Sub ProcessData7_Last(ByVal column_position As Integer)
        ProcessProject(6, column_position, True)
    End Sub

    Private Sub ProcessData8(ByVal column_position As Integer)
        ProcessProject(7, column_position, False)
    End Sub

    Private Sub ProcessData8_Last(ByVal column_position As Integer)
        ProcessProject(7, column_position, True)
    End Sub

    Private Sub ProcessData9(ByVal column_position As Integer)
        ProcessProject(8, column_position, False)
    End Sub

    Private Sub ProcessData9_Last(ByVal column_position As Integer)
        ProcessProject(8, column_position, True)
    End Sub

    Private Sub ProcessData10(ByVal column_position As Integer)
        ProcessProject(9, column_position, False)
    End Sub

    Private Sub ProcessData10_Last(ByVal column_position As Integer)
        ProcessProject(9, column_position, True)
    End Sub

End Class
