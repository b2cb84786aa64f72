' Fills ten project drop-downs from the project table and restores each one's saved choice through
' GetVariableValues and SetVariableValues. Get_Project_Values turns those ten choices into
' "True"/"False" flags. The Fill_ methods reload shared tables with the class-level myCommand and
' myAdapter, and the two net-surplus functions sum posted ledger lines up to a month end.
' myCommand must get its connection before any query runs, which the load handler does first.
' Every query method resets CommandText, and the ones that bind parameters clear them first,
' because the command object is shared between calls.
Imports MySql.Data.MySqlClient
Partial Public Class frmReportFCSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One "True"/"False" string per slot: indexes 0–4 are ComboBoxProject1–5 and 5–9 are
    ''' ComboBoxOtherProject1–5. It must hold at least ten elements before Get_Project_Values runs,
    ''' or the indexing throws.
    ''' </summary>
    Private Project_Included() As String
    ''' <summary>
    ''' Both surplus functions reset this to 0 but return their result through the function name, so
    ''' it never carries a surplus out of them.
    ''' </summary>
    Private Net_Surplus As Double
    ''' <summary>
    ''' Scratch table shared by Get_NetSurplus and Get_NetSurplus_LastYear. It must be an instance
    ''' before either runs, since both call Clear on it first. The shared table means the two must
    ''' run one after the other.
    ''' </summary>
    Dim myData As DataTable

    ''' <summary>
    ''' Binds the projects first, so the saved ids below have rows to match, then restores ten saved
    ''' selections. Keys report_fc_sheet2_project_1 to _5 map to ComboBoxProject1–5, and keys _6 to
    ''' _10 map to ComboBoxOtherProject1–5.
    ''' </summary>
    Private Sub frmReportBalanceSheetConsolidated2LP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' FillData_Project reuses myCommand, so the connection has to be attached before that
        ' call.
        myCommand.Connection = myConn
        ' CommandTimeout is in seconds, giving each query on this form up to ten minutes.
        myCommand.CommandTimeout = 600

        'fill in the projects
        Call FillData_Project()

        'get the previous values for projects
        Dim strValue As String = Nothing
        strValue = Nothing
        ' In Visual Basic a string compared with = Nothing is also true for "", so a key that was
        ' saved empty takes this branch too and is saved as "" again on every load.
        strValue = GetVariableValues("report_fc_sheet2_project_1")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_1", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject1.Items.Count > 0 Then
                    ComboBoxProject1.SelectedValue = 0
                End If
            End If
        Else
            ' The stored value must be integer text; CUInt throws on anything else, and this method
            ' has no handler around it.
            ComboBoxProject1.SelectedValue = CUInt(strValue)
        End If

        ' Same restore pattern for slot 2. The strValue resets before each lookup are just
        ' repetition, since each lookup overwrites the value.
        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_2")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_2", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject2.Items.Count > 0 Then
                    ComboBoxProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject2.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_3")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_3", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject3.Items.Count > 0 Then
                    ComboBoxProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject3.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_4")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_4", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject4.Items.Count > 0 Then
                    ComboBoxProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject4.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_5")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_5", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject5.Items.Count > 0 Then
                    ComboBoxProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject5.SelectedValue = CUInt(strValue)
        End If

        ' Slot 6 is the first of the "other" boxes: key _6 feeds ComboBoxOtherProject1, and so on
        ' up to key _10.
        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_6")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_6", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject1.Items.Count > 0 Then
                    ComboBoxOtherProject1.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject1.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_7")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_7", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject2.Items.Count > 0 Then
                    ComboBoxOtherProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject2.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_8")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_8", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject3.Items.Count > 0 Then
                    ComboBoxOtherProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject3.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_9")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_9", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject4.Items.Count > 0 Then
                    ComboBoxOtherProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject4.SelectedValue = CUInt(strValue)
        End If

        strValue = Nothing
        strValue = GetVariableValues("report_fc_sheet2_project_10")
        If strValue = Nothing Then
            'save the new variable value
            If SetVariableValues("report_fc_sheet2_project_10", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject5.Items.Count > 0 Then
                    ComboBoxOtherProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject5.SelectedValue = CUInt(strValue)
        End If
    End Sub

    ''' <summary>
    ''' Reads SelectedIndex, not SelectedValue, so a slot counts as included whenever any row is
    ''' selected. Only an index of -1 marks it "False", which is the state the clear buttons and the
    ''' value-0 default produce.
    ''' </summary>
    Private Sub Get_Project_Values()
        Dim strProject As String = Nothing

        'initialize project_included array
        For i As Integer = 0 To 9
            strProject = "False"
            Project_Included(i) = strProject
        Next

        'get each project
        For i As Integer = 0 To 9
            ' Starts each slot as included; the check below flips it back when its box has no
            ' selection.
            Project_Included(i) = "True"
            Dim intProject As Integer = 0
            Select Case i
                Case 0
                    intProject = ComboBoxProject1.SelectedIndex
                Case 1
                    intProject = ComboBoxProject2.SelectedIndex
                Case 2
                    intProject = ComboBoxProject3.SelectedIndex
                Case 3
                    intProject = ComboBoxProject4.SelectedIndex
                Case 4
                    intProject = ComboBoxProject5.SelectedIndex
                Case 5
                    intProject = ComboBoxOtherProject1.SelectedIndex
                Case 6
                    intProject = ComboBoxOtherProject2.SelectedIndex
                Case 7
                    intProject = ComboBoxOtherProject3.SelectedIndex
                Case 8
                    intProject = ComboBoxOtherProject4.SelectedIndex
                Case 9
                    intProject = ComboBoxOtherProject5.SelectedIndex
            End Select

            ' -1 is what a ComboBox reports when no item is selected, for example after
            ' SelectedValue was set to an id that no row holds.
            If intProject < 0 Then
                'project is not selected
                Project_Included(i) = "False"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the contents of dtConsolidated on each call. On a query error the table stays
    ''' cleared and only a message box reports it.
    ''' </summary>
    Private Sub Fill_Consolidated()
        Try
            dtConsolidated.Clear()
            ' The WHERE filter tests a column of the LEFT JOINed table, so consolidated rows
            ' without a matching level-1 row fail the test and are left out. The ORDER BY keeps
            ' rows grouped by level 1, then by title_order.
            myCommand.CommandText = "SELECT c.*, cl.gl1_name FROM consolidated c LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cl.idconsolidated_level1 < 5 ORDER BY c.idconsolidated_level1,c.title_order"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtConsolidated)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the detail rows of one project into dtConsolidated_Detail, replacing what it held
    ''' before.
    ''' </summary>
    Private Sub Fill_Consolidated_Detail(ByVal project_id As Integer)
        Try
            dtConsolidated_Detail.Clear()
            myCommand.CommandText = "SELECT cd.*, c.*, cl.gl1_name FROM consolidated_detail cd LEFT JOIN consolidated c ON cd.idconsolidated=c.idconsolidated LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cd.idproject=@idproject"
            ' Parameters are cleared because myCommand is shared, and a @idproject left from an
            ' earlier call would otherwise remain bound.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", project_id)
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtConsolidated_Detail)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds each of the ten combo boxes to project rows ordered by id, each showing project_name
    ''' with idproject as its value. This local myAdapter hides the class-level one and is disposed
    ''' in Finally, so the shared adapter used by the Fill_ methods is left untouched.
    ''' </summary>
    Private Sub FillData_Project()
        ' Each box gets its own DataSet. Boxes bound to the same table object share one
        ' CurrencyManager in a form's BindingContext, and picking a project in one would then move
        ' all ten together.
        Dim dsData_1 As New DataSet
        Dim dsData_2 As New DataSet
        Dim dsData_3 As New DataSet
        Dim dsData_4 As New DataSet
        Dim dsData_5 As New DataSet

        Dim dsData_6 As New DataSet
        Dim dsData_7 As New DataSet
        Dim dsData_8 As New DataSet
        Dim dsData_9 As New DataSet
        Dim dsData_10 As New DataSet

        Dim myAdapter As New MySqlDataAdapter

        Try
            ' The same query is executed ten times, once for each DataSet.
            myCommand.CommandText = "SELECT idproject, project_name FROM project ORDER BY idproject"

            dsData_1.Tables.Clear()
            dsData_2.Tables.Clear()
            dsData_3.Tables.Clear()
            dsData_4.Tables.Clear()
            dsData_5.Tables.Clear()

            dsData_6.Tables.Clear()
            dsData_7.Tables.Clear()
            dsData_8.Tables.Clear()
            dsData_9.Tables.Clear()
            dsData_10.Tables.Clear()

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dsData_1, 0)
            myAdapter.Fill(dsData_2, 0)
            myAdapter.Fill(dsData_3, 0)
            myAdapter.Fill(dsData_4, 0)
            myAdapter.Fill(dsData_5, 0)

            myAdapter.Fill(dsData_6, 0)
            myAdapter.Fill(dsData_7, 0)
            myAdapter.Fill(dsData_8, 0)
            myAdapter.Fill(dsData_9, 0)
            myAdapter.Fill(dsData_10, 0)

            ' The DataSource is set before DisplayMember and ValueMember, then index 0 selects the
            ' first project.
            ComboBoxProject1.DataSource = dsData_1.Tables(0)
            ComboBoxProject1.DisplayMember = "project_name"
            ComboBoxProject1.ValueMember = "idproject"
            ' With an empty project table, SelectedIndex = 0 throws ArgumentOutOfRangeException.
            ' The Catch then shows the message, and every box after this one stays unbound.
            ComboBoxProject1.SelectedIndex = 0

            ComboBoxProject2.DataSource = dsData_2.Tables(0)
            ComboBoxProject2.DisplayMember = "project_name"
            ComboBoxProject2.ValueMember = "idproject"
            ComboBoxProject2.SelectedIndex = 0

            ComboBoxProject3.DataSource = dsData_3.Tables(0)
            ComboBoxProject3.DisplayMember = "project_name"
            ComboBoxProject3.ValueMember = "idproject"
            ComboBoxProject3.SelectedIndex = 0

            ComboBoxProject4.DataSource = dsData_4.Tables(0)
            ComboBoxProject4.DisplayMember = "project_name"
            ComboBoxProject4.ValueMember = "idproject"
            ComboBoxProject4.SelectedIndex = 0

            ComboBoxProject5.DataSource = dsData_5.Tables(0)
            ComboBoxProject5.DisplayMember = "project_name"
            ComboBoxProject5.ValueMember = "idproject"
            ComboBoxProject5.SelectedIndex = 0

            ComboBoxOtherProject1.DataSource = dsData_6.Tables(0)
            ComboBoxOtherProject1.DisplayMember = "project_name"
            ComboBoxOtherProject1.ValueMember = "idproject"
            ComboBoxOtherProject1.SelectedIndex = 0

            ComboBoxOtherProject2.DataSource = dsData_7.Tables(0)
            ComboBoxOtherProject2.DisplayMember = "project_name"
            ComboBoxOtherProject2.ValueMember = "idproject"
            ComboBoxOtherProject2.SelectedIndex = 0

            ComboBoxOtherProject3.DataSource = dsData_8.Tables(0)
            ComboBoxOtherProject3.DisplayMember = "project_name"
            ComboBoxOtherProject3.ValueMember = "idproject"
            ComboBoxOtherProject3.SelectedIndex = 0

            ComboBoxOtherProject4.DataSource = dsData_9.Tables(0)
            ComboBoxOtherProject4.DisplayMember = "project_name"
            ComboBoxOtherProject4.ValueMember = "idproject"
            ComboBoxOtherProject4.SelectedIndex = 0

            ComboBoxOtherProject5.DataSource = dsData_10.Tables(0)
            ComboBoxOtherProject5.DisplayMember = "project_name"
            ComboBoxOtherProject5.ValueMember = "idproject"
            ComboBoxOtherProject5.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs whether or not the fill succeeded, releasing only the local adapter.
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Setting the value to 0 is how a slot is cleared: with no project row whose id is 0, the box
    ''' ends at index -1 and Get_Project_Values marks the slot "False".
    ''' </summary>
    Private Sub ButtonClear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear1.Click
        ComboBoxProject1.SelectedValue = 0
    End Sub

    Private Sub ButtonClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear2.Click
        ComboBoxProject2.SelectedValue = 0
    End Sub

    Private Sub ButtonClear3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear3.Click
        ComboBoxProject3.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOtherClear1.Click
        ComboBoxOtherProject1.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOtherClear2.Click
        ComboBoxOtherProject2.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOtherClear3.Click
        ComboBoxOtherProject3.SelectedValue = 0
    End Sub

    Private Sub ButtonClear4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear4.Click
        ComboBoxProject4.SelectedValue = 0
    End Sub

    Private Sub ButtonClear5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear5.Click
        ComboBoxProject5.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOtherClear4.Click
        ComboBoxOtherProject4.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOtherClear5.Click
        ComboBoxOtherProject5.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Reloads every undivided_profits row into dtUndividedProfits, clearing it first so rows are
    ''' not appended twice.
    ''' </summary>
    Private Sub Fill_Undivided_Profits()
        Try
            dtUndividedProfits.Clear()
            myCommand.CommandText = "SELECT * FROM undivided_profits"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtUndividedProfits)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns credits minus debits for one project, up to the last day of the month picked in
    ''' DateTimePicker1. It returns 0 when nothing matches or any step throws.
    ''' </summary>
    Private Function Get_NetSurplus(ByVal project_id As Integer) As Double
        Get_NetSurplus = 0

        Dim month_now As Integer = 0
        Dim year_now As Integer = 0
        Dim doc_date As Date
        Dim date_to As String

        Try
            year_now = Year(DateTimePicker1.Value)
            month_now = Month(DateTimePicker1.Value)

            ' DaysInMonth gives the cutoff day, for example 30 for month 4, or 29 for month 2 of a
            ' leap year.
            Dim days_in_month As Integer = Date.DaysInMonth(year_now, month_now)
            date_to = days_in_month.ToString

            ' The unpadded year-month-day text is converted to a Date implicitly. Format below
            ' then writes it zero-padded as yyyy-MM-dd for the query parameter.
            doc_date = year_now.ToString & "-" & month_now.ToString & "-" & date_to

            myData.Clear()
            ' Sums debit and credit over transaction lines of the project that are posted, not
            ' cancelled, dated on or before the cutoff, and whose doc type is neither 5 nor 6. The
            ' account must belong to the same project, and its gl4 → gl3 → gl2 → gl1 chain must
            ' end at gl1 4 or 5. There is no lower date bound, so the sum is cumulative.
            myCommand.CommandText = "select sum(td.debit) as total_debit, sum(td.credit) as total_credit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 left join doc_type dt on t.iddoc_type=dt.iddoc_type where(t.idproject = @idproject) and g.idproject = @idproject and t.posted=1 and t.cancelled=0 and (g1.idgl1=4 or g1.idgl1=5) and (t.doc_date <= @doc_date and t.iddoc_type <> '5' and t.iddoc_type <> '6') "
            ' Parameters are cleared because myCommand is shared, and leftover @idproject or
            ' @doc_date values would otherwise still be attached.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", project_id)
            myCommand.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            Net_Surplus = 0
            Dim Debit As Double = 0
            Dim Credit As Double = 0

            With myData
                ' An aggregate query without GROUP BY returns one row even when no lines match, so
                ' this count is 1 whenever the fill succeeds.
                If .Rows.Count > 0 Then
                    Dim Total_Debit As Double = 0
                    Dim Total_Credit As Double = 0
                    ' When no lines match, SUM returns NULL. Only total_debit is checked: on NULL
                    ' both totals stay 0 and the result is 0.
                    If Not IsDBNull(.Rows(0).Item("total_debit")) Then
                        Total_Debit = .Rows(0).Item("total_debit")
                        Total_Credit = .Rows(0).Item("total_credit")
                    End If
                    ' For example, credits 1500 and debits 900 give 600; more debits than credits
                    ' give a negative result.
                    Get_NetSurplus = Total_Credit - Total_Debit
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same sum as Get_NetSurplus, with the cutoff at the end of the same month one year earlier,
    ''' so the comparison figure is also cumulative from the first transaction.
    ''' </summary>
    Private Function Get_NetSurplus_LastYear(ByVal project_id As Integer) As Double
        Get_NetSurplus_LastYear = 0

        Dim month_now As Integer = 0
        Dim year_now As Integer = 0
        Dim doc_date As Date
        Dim date_to As String

        Try
            ' Only the year is shifted. The month stays, and DaysInMonth is recomputed for the
            ' earlier year, so month 2 after a leap year gives day 28 there.
            year_now = Year(DateTimePicker1.Value) - 1
            month_now = Month(DateTimePicker1.Value)

            Dim days_in_month As Integer = Date.DaysInMonth(year_now, month_now)
            date_to = days_in_month.ToString

            doc_date = year_now.ToString & "-" & month_now.ToString & "-" & date_to

            myData.Clear()
            ' This text is identical to the one in Get_NetSurplus; only the @doc_date value
            ' differs.
            myCommand.CommandText = "select sum(td.debit) as total_debit, sum(td.credit) as total_credit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 left join doc_type dt on t.iddoc_type=dt.iddoc_type where(t.idproject = @idproject) and g.idproject = @idproject and t.posted=1 and t.cancelled=0 and (g1.idgl1=4 or g1.idgl1=5) and (t.doc_date <= @doc_date and t.iddoc_type <> '5' and t.iddoc_type <> '6') "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", project_id)
            myCommand.Parameters.AddWithValue("@doc_date", Format(doc_date, "yyyy-MM-dd"))
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            Net_Surplus = 0
            Dim Debit As Double = 0
            Dim Credit As Double = 0

            With myData
                If .Rows.Count > 0 Then
                    Dim Total_Debit As Double = 0
                    Dim Total_Credit As Double = 0
                    ' If no lines fall on or before last year's cutoff, the NULL sums leave the
                    ' result at 0.
                    If Not IsDBNull(.Rows(0).Item("total_debit")) Then
                        Total_Debit = .Rows(0).Item("total_debit")
                        Total_Credit = .Rows(0).Item("total_credit")
                    End If
                    Get_NetSurplus_LastYear = Total_Credit - Total_Debit
                End If
            End With
        Catch ex As Exception
            ' On any error the message box is shown and the function still returns 0, so callers
            ' can't tell a failed query from a zero surplus.
            MsgBox(ex.Message)
        End Try
    End Function

End Class
