' Lets the user pick up to ten projects for an income report, each in its own combo box bound to
' the project table, and keeps those picks between sessions through GetVariableValues and
' SetVariableValues under the keys report_fc_sheet2_project_1 to report_fc_sheet2_project_10. The
' load handler binds the combos through FillData_Project and then restores each saved id, while
' the closing handler writes each current id back. Before a report is built, Get_Project_Values
' marks which of the ten slots hold a selection, and Fill_Project records the combo texts as
' headers along with the first ten project ids. The remaining Fill_ methods load the consolidated,
' consolidated detail and undivided profits tables. All queries share myCommand and myAdapter, so
' each method sets CommandText itself before filling, and whatever text was set last stays on the
' command.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportIncomeSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives the whole undivided_profits table from Fill_Undivided_Profits; it is cleared before
    ''' each fill so rows never pile up across calls.
    ''' </summary>
    Private dtUndividedProfits As DataTable
    ''' <summary>
    ''' Row count of the project table as of the last Fill_Project, which may exceed the ten slots
    ''' of project_id_array; it keeps its previous value when the query returns no rows.
    ''' </summary>
    Private ProjectNumber As Integer
    ''' <summary>
    ''' Holds the text "True" or "False" for slots 0 to 9, set by Get_Project_Values; slots 0 to 4
    ''' follow ComboBoxProject1 to 5 and slots 5 to 9 follow ComboBoxOtherProject1 to 5.
    ''' </summary>
    Private Project_Included() As String
    ''' <summary>
    ''' Scratch table for the full project list read by Fill_Project.
    ''' </summary>
    Private myTable As DataTable
    ''' <summary>
    ''' Column captions for the ten slots, in the same slot order as Project_Included, copied from
    ''' the text each combo box shows.
    ''' </summary>
    Private ProjectNameHeader() As String

    ''' <summary>
    ''' Resets the ten project id slots, copies the ten combo texts into ProjectNameHeader, then
    ''' reloads the project table to count it and fill project_id_array. The ids come from the table
    ''' in ascending idproject order, not from the combo selections, so slot k of project_id_array
    ''' and slot k of ProjectNameHeader need not name the same project. A database error is shown in
    ''' a message box and leaves the arrays as far as they got.
    ''' </summary>
    Private Sub Fill_Project()
        Dim i, k As Integer
        Try
            ' Zero marks an empty slot; clearing first means that with, say, three projects, slots
            ' 3 to 9 hold 0 rather than ids left from an earlier call.
            For i = 0 To 9
                project_id_array(i) = 0
            Next i
            ' Copied by position whether or not the slot is included, so ProjectNameHeader(i)
            ' lines up with Project_Included(i) for every i.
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

            ' Selects every column, but only the row count and idproject are read below.
            myCommand.CommandText = "SELECT * FROM project ORDER BY idproject ASC"
            myAdapter.SelectCommand = myCommand
            ' Fill appends to rows the table already holds, so without this a second call could
            ' count the same projects twice in ProjectNumber.
            myTable.Clear()
            myAdapter.Fill(myTable)
            With myTable
                If .Rows.Count > 0 Then
                    ProjectNumber = .Rows.Count()
                    ' Math.Min bounds the loop both ways: with 4 projects k runs 0 to 3, with 25
                    ' projects it stops at 9.
                    For k = 0 To Math.Min(.Rows.Count, project_id_array.Length) - 1
                        ' project_id_array is indexed 0 to 9, so only the first ten project rows
                        ' get a slot.
                        project_id_array(k) = .Rows(k)("idproject")
                    Next k
                End If
            End With
        Catch ex As Exception
            ' The error is reported and not rethrown, so the caller carries on with whatever the
            ' arrays held when it occurred.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selected project id of each of the ten combo boxes to its stored variable, key
    ''' number i+1 for slot i, so the load handler can restore the picks next time. A combo with no
    ''' items is skipped and its stored value is left as it was, while a combo with items but no
    ''' selected row stores Nothing. A failed save shows a message, and the remaining combos are
    ''' still saved.
    ''' </summary>
    Private Sub frmReportItemizedOtherAssetsLP2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If Me.ComboBoxProject1.Items.Count > 0 Then
            ' SelectedValue is an Object holding the idproject of the selected row; ToString turns
            ' it into the text the load handler later passes to CUInt.
            If Not Me.ComboBoxProject1.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_1", Me.ComboBoxProject1.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_1", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxProject2.Items.Count > 0 Then
            If Not Me.ComboBoxProject2.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_2", Me.ComboBoxProject2.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_2", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxProject3.Items.Count > 0 Then
            If Not Me.ComboBoxProject3.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_3", Me.ComboBoxProject3.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_3", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxProject4.Items.Count > 0 Then
            If Not Me.ComboBoxProject4.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_4", Me.ComboBoxProject4.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_4", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxProject5.Items.Count > 0 Then
            If Not Me.ComboBoxProject5.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_5", Me.ComboBoxProject5.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_5", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        ' The Other combos continue the numbering, so ComboBoxOtherProject1 to 5 use keys 6 to 10,
        ' matching their slots in Project_Included and ProjectNameHeader.
        If Me.ComboBoxOtherProject1.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject1.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_6", Me.ComboBoxOtherProject1.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_6", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxOtherProject2.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject2.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_7", Me.ComboBoxOtherProject2.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_7", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxOtherProject3.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject3.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_8", Me.ComboBoxOtherProject3.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_8", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxOtherProject4.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject4.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_9", Me.ComboBoxOtherProject4.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_9", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If Me.ComboBoxOtherProject5.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject5.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_10", Me.ComboBoxOtherProject5.SelectedValue.ToString) = False Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If SetVariableValues("report_fc_sheet2_project_10", Nothing) = False Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Prepares the shared command, binds all ten combo boxes, then restores each saved selection
    ''' from its variable. A key with no stored value is first written as an empty string and the
    ''' combo is set to value 0, while a stored value is converted with CUInt and selected. The
    ''' binding must come first, because setting SelectedValue only finds a row once DataSource and
    ''' ValueMember are in place.
    ''' </summary>
    Private Sub frmReportBalanceSheetConsolidated2LP_Load(sender As Object, e As EventArgs)
        ' Every query in this class runs through myCommand, so the connection and the 600-second
        ' timeout set here apply to all of them, including the ten fills in FillData_Project that
        ' follow.
        myCommand.Connection = myConn
        myCommand.CommandTimeout = 600

        FillData_Project()

        Dim varValue As String = Nothing

        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_1")
        If varValue = Nothing Then
            ' The combo is moved only when this save succeeds; on failure it keeps the first row
            ' that FillData_Project selected.
            If SetVariableValues("report_fc_sheet2_project_1", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxProject1.Items.Count > 0 Then
                    ' Value 0 matches no row unless some project has idproject 0, so the combo
                    ' normally ends up with no selection and Get_Project_Values later marks this
                    ' slot "False".
                    Me.ComboBoxProject1.SelectedValue = 0
                End If
            End If
        Else
            ' The stored value must be numeric text, since CUInt raises on anything else and there
            ' is no Try in this handler.
            Me.ComboBoxProject1.SelectedValue = CUInt(varValue)
        End If


        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_2")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_2", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxProject2.Items.Count > 0 Then
                    Me.ComboBoxProject2.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxProject2.SelectedValue = CUInt(varValue)
        End If

        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_3")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_3", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxProject3.Items.Count > 0 Then
                    Me.ComboBoxProject3.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxProject3.SelectedValue = CUInt(varValue)
        End If

        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_4")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_4", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxProject4.Items.Count > 0 Then
                    Me.ComboBoxProject4.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxProject4.SelectedValue = CUInt(varValue)
        End If

        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_5")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_5", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxProject5.Items.Count > 0 Then
                    Me.ComboBoxProject5.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxProject5.SelectedValue = CUInt(varValue)
        End If

        varValue = Nothing
        ' Keys 6 to 10 restore the Other combos in the same order in which the closing handler
        ' saved them.
        varValue = GetVariableValues("report_fc_sheet2_project_6")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_6", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxOtherProject1.Items.Count > 0 Then
                    Me.ComboBoxOtherProject1.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxOtherProject1.SelectedValue = CUInt(varValue)
        End If


        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_7")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_7", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxOtherProject2.Items.Count > 0 Then
                    Me.ComboBoxOtherProject2.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxOtherProject2.SelectedValue = CUInt(varValue)
        End If


        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_8")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_8", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxOtherProject3.Items.Count > 0 Then
                    Me.ComboBoxOtherProject3.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxOtherProject3.SelectedValue = CUInt(varValue)
        End If


        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_9")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_9", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxOtherProject4.Items.Count > 0 Then
                    Me.ComboBoxOtherProject4.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxOtherProject4.SelectedValue = CUInt(varValue)
        End If

        varValue = Nothing
        varValue = GetVariableValues("report_fc_sheet2_project_10")
        If varValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_10", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If Me.ComboBoxOtherProject5.Items.Count > 0 Then
                    Me.ComboBoxOtherProject5.SelectedValue = 0
                End If
            End If
        Else
            Me.ComboBoxOtherProject5.SelectedValue = CUInt(varValue)
        End If


    End Sub


    ''' <summary>
    ''' Marks each of the ten slots "True" when its combo has a selected row and "False" when it has
    ''' none, storing text rather than Boolean values in Project_Included.
    ''' </summary>
    Private Sub Get_Project_Values()

        Dim Project_Value As String = Nothing
        Dim selected_index As Integer = 0
        ' Every slot starts as "False" so none keeps a value from an earlier call; the second loop
        ' then sets each one again.
        For i As Integer = 0 To 9
            Project_Value = "False"
            Project_Included(i) = Project_Value
        Next i
        For i As Integer = 0 To 9
            ' Assumed included until the combo's selected index shows that nothing is picked.
            Project_Included(i) = "True"
            selected_index = 0
            ' The Case number is the slot number, so the combo order here must match the key order
            ' used in the load and closing handlers.
            Select Case i
                Case 0
                    selected_index = Me.ComboBoxProject1.SelectedIndex
                Case 1
                    selected_index = Me.ComboBoxProject2.SelectedIndex
                Case 2
                    selected_index = Me.ComboBoxProject3.SelectedIndex
                Case 3
                    selected_index = Me.ComboBoxProject4.SelectedIndex
                Case 4
                    selected_index = Me.ComboBoxProject5.SelectedIndex
                Case 5
                    selected_index = Me.ComboBoxOtherProject1.SelectedIndex
                Case 6
                    selected_index = Me.ComboBoxOtherProject2.SelectedIndex
                Case 7
                    selected_index = Me.ComboBoxOtherProject3.SelectedIndex
                Case 8
                    selected_index = Me.ComboBoxOtherProject4.SelectedIndex
                Case 9
                    selected_index = Me.ComboBoxOtherProject5.SelectedIndex
            End Select

            ' SelectedIndex is -1 when no row is selected, for example after ButtonOtherClear2
            ' sets value 0 and no project has that id, so slot 6 becomes "False" while the other
            ' slots stay "True" if they hold a selection.
            If CInt(selected_index) < 0 Then
                Project_Included(i) = "False"
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Reloads dtConsolidated with consolidated rows and their level-1 names, ordered by level-1 id
    ''' and then title_order so the rows come out grouped by level.
    ''' </summary>
    Private Sub Fill_Consolidated()
        Try
            dtConsolidated.Clear()
            ' The WHERE test on cl makes the LEFT JOIN act as a filter: a consolidated row with no
            ' matching level-1 row has NULL there, fails >= 5 and is dropped, as is any row whose
            ' level-1 id is below 5.
            myCommand.CommandText = "SELECT c.*, cl.gl1_name FROM consolidated c LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cl.idconsolidated_level1 >= 5 ORDER BY c.idconsolidated_level1,c.title_order"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtConsolidated)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces dtConsolidated_Detail with the detail rows of one project, each joined to its
    ''' consolidated row and level-1 name; the table holds only the project loaded last, so it is
    ''' called once per project id.
    ''' </summary>
    Private Sub Fill_Consolidated_Detail(ByVal project_id As Integer)
        Try
            dtConsolidated_Detail.Clear()
            myCommand.CommandText = "SELECT cd.*, c.*, cl.gl1_name FROM consolidated_detail cd LEFT JOIN consolidated c ON cd.idconsolidated=c.idconsolidated LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cd.idproject=@project_id"
            ' Cleared first because myCommand is shared, and AddWithValue on a command that
            ' already holds @project_id from an earlier call would add a second parameter of that
            ' name.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@project_id", project_id)
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtConsolidated_Detail)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds each of the ten combo boxes to its own copy of the project list, showing project_name
    ''' and returning idproject as SelectedValue, then selects the first project in each. The query
    ''' runs ten times into ten DataSets because combos bound to the same table share one currency
    ''' manager on the form and would all move together whenever one selection changed.
    ''' </summary>
    Private Sub FillData_Project()
        Dim ds, ds2, ds3, ds4, ds5, dso1, dso2, dso3, dso4, dso5 As New DataSet
        Dim da As New MySqlDataAdapter
        Try
            myCommand.CommandText = "SELECT idproject, project_name FROM project ORDER BY idproject"
            ds.Tables.Clear()
            ds2.Tables.Clear()
            ds3.Tables.Clear()
            ds4.Tables.Clear()
            ds5.Tables.Clear()

            dso1.Tables.Clear()
            dso2.Tables.Clear()
            dso3.Tables.Clear()
            dso4.Tables.Clear()
            dso5.Tables.Clear()

            da.SelectCommand = myCommand
            ' The same command is executed once per DataSet, and each result is then read as
            ' Tables(0) when it is bound below.
            da.Fill(ds, 0)
            da.Fill(ds2, 0)
            da.Fill(ds3, 0)
            da.Fill(ds4, 0)
            da.Fill(ds5, 0)

            da.Fill(dso1, 0)
            da.Fill(dso2, 0)
            da.Fill(dso3, 0)
            da.Fill(dso4, 0)
            da.Fill(dso5, 0)
            ComboBoxProject1.DataSource = ds.Tables(0)
            ComboBoxProject1.DisplayMember = "project_name"
            ComboBoxProject1.ValueMember = "idproject"
            ' Index 0 is the project with the lowest idproject. On an empty project table this
            ' assignment throws, the Catch shows the message, and the combos after this one stay
            ' unbound.
            ComboBoxProject1.SelectedIndex = 0

            ComboBoxProject2.DataSource = ds2.Tables(0)
            ComboBoxProject2.DisplayMember = "project_name"
            ComboBoxProject2.ValueMember = "idproject"
            ComboBoxProject2.SelectedIndex = 0

            ComboBoxProject3.DataSource = ds3.Tables(0)
            ComboBoxProject3.DisplayMember = "project_name"
            ComboBoxProject3.ValueMember = "idproject"
            ComboBoxProject3.SelectedIndex = 0

            ComboBoxProject4.DataSource = ds4.Tables(0)
            ComboBoxProject4.DisplayMember = "project_name"
            ComboBoxProject4.ValueMember = "idproject"
            ComboBoxProject4.SelectedIndex = 0

            ComboBoxProject5.DataSource = ds5.Tables(0)
            ComboBoxProject5.DisplayMember = "project_name"
            ComboBoxProject5.ValueMember = "idproject"
            ComboBoxProject5.SelectedIndex = 0

            ComboBoxOtherProject1.DataSource = dso1.Tables(0)
            ComboBoxOtherProject1.DisplayMember = "project_name"
            ComboBoxOtherProject1.ValueMember = "idproject"
            ComboBoxOtherProject1.SelectedIndex = 0


            ComboBoxOtherProject2.DataSource = dso2.Tables(0)
            ComboBoxOtherProject2.DisplayMember = "project_name"
            ComboBoxOtherProject2.ValueMember = "idproject"
            ComboBoxOtherProject2.SelectedIndex = 0

            ComboBoxOtherProject3.DataSource = dso3.Tables(0)
            ComboBoxOtherProject3.DisplayMember = "project_name"
            ComboBoxOtherProject3.ValueMember = "idproject"
            ComboBoxOtherProject3.SelectedIndex = 0

            ComboBoxOtherProject4.DataSource = dso4.Tables(0)
            ComboBoxOtherProject4.DisplayMember = "project_name"
            ComboBoxOtherProject4.ValueMember = "idproject"
            ComboBoxOtherProject4.SelectedIndex = 0

            ComboBoxOtherProject5.DataSource = dso5.Tables(0)
            ComboBoxOtherProject5.DisplayMember = "project_name"
            ComboBoxOtherProject5.ValueMember = "idproject"
            ComboBoxOtherProject5.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Only the adapter is disposed; the DataSets stay in use as the combo boxes' data
            ' sources.
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Value 0 clears the selection unless some project has idproject 0, the same value the load
    ''' handler uses for a slot with no saved project; Get_Project_Values then marks slot 0 "False"
    ''' and the closing handler stores Nothing under key 1.
    ''' </summary>
    Private Sub ButtonClear1_Click(sender As Object, e As EventArgs) Handles ButtonClear1.Click
        Me.ComboBoxProject1.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Same as ButtonClear1, applied to slot 1, which is saved under key 2.
    ''' </summary>
    Private Sub ButtonClear2_Click(sender As Object, e As EventArgs) Handles ButtonClear2.Click
        Me.ComboBoxProject2.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Same as ButtonClear1, applied to slot 2, which is saved under key 3.
    ''' </summary>
    Private Sub ButtonClear3_Click(sender As Object, e As EventArgs) Handles ButtonClear3.Click
        Me.ComboBoxProject3.SelectedValue = 0

    End Sub

    ''' <summary>
    ''' Clears slot 5, which the closing handler saves under key 6.
    ''' </summary>
    Private Sub ButtonOtherClear1_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear1.Click
        Me.ComboBoxOtherProject1.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Clears slot 6, which is saved under key 7.
    ''' </summary>
    Private Sub ButtonOtherClear2_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear2.Click
        Me.ComboBoxOtherProject2.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Clears slot 7, which is saved under key 8.
    ''' </summary>
    Private Sub ButtonOtherClear3_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear3.Click
        Me.ComboBoxOtherProject3.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Clears slot 3, which is saved under key 4.
    ''' </summary>
    Private Sub ButtonClear4_Click(sender As Object, e As EventArgs) Handles ButtonClear4.Click
        Me.ComboBoxProject4.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Clears slot 4, which is saved under key 5.
    ''' </summary>
    Private Sub ButtonClear5_Click(sender As Object, e As EventArgs) Handles ButtonClear5.Click
        Me.ComboBoxProject5.SelectedValue = 0
    End Sub


    ''' <summary>
    ''' Clears slot 8, which is saved under key 9.
    ''' </summary>
    Private Sub ButtonOtherClear4_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear4.Click
        Me.ComboBoxOtherProject4.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Clears slot 9, which is saved under key 10.
    ''' </summary>
    Private Sub ButtonOtherClear5_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear5.Click
        Me.ComboBoxOtherProject5.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Reloads the whole undivided_profits table into dtUndividedProfits; on a database error the
    ''' table stays empty after the Clear and a message is shown.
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

End Class
