' Binds ten project combo boxes for the FC sheet form, restores and saves their selections, and
' loads the report's data tables from MySQL. On load, the shared command gets its connection, each
' combo is bound to its own copy of the project list, and each selection is restored from a stored
' variable. The keys are report_fc_sheet2_project_1 to _10: five main combos, then five other
' combos. The closing handler writes the selections back under the same keys. Get_Project_Values
' turns selection state into the Project_Included flags, and the Fill_ methods reload shared
' DataTables through myCommand and myAdapter, so each call replaces what the last call loaded.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the text "True" or "False", one slot per combo, in the order Project1 to Project5 then
    ''' OtherProject1 to OtherProject5. Get_Project_Values writes indexes 0 to 9, so the array must
    ''' already hold at least ten elements before that method runs.
    ''' </summary>
    Dim Project_Included() As String

    ''' <summary>
    ''' Saves each combo's current selection so the next load can restore it. A combo with no items
    ''' is skipped, which leaves its stored value as it was. A combo with items but no selected
    ''' value is stored as Nothing.
    ''' </summary>
    Private Sub frmReportItemizedOtherAssetsLP2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If Me.ComboBoxProject1.Items.Count > 0 Then
            ' SelectedValue is an Object, so this comparison is late-bound. A numeric value of 0
            ' also equals Nothing, which means a combo set to 0 by a clear button is saved as
            ' Nothing, the same as having no selection.
            If Not Me.ComboBoxProject1.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_1", Me.ComboBoxProject1.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_1", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxProject2.Items.Count > 0 Then
            If Not Me.ComboBoxProject2.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_2", Me.ComboBoxProject2.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_2", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxProject3.Items.Count > 0 Then
            If Not Me.ComboBoxProject3.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_3", Me.ComboBoxProject3.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_3", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxProject4.Items.Count > 0 Then
            If Not Me.ComboBoxProject4.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_4", Me.ComboBoxProject4.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_4", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxProject5.Items.Count > 0 Then
            If Not Me.ComboBoxProject5.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_5", Me.ComboBoxProject5.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_5", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        ' The five other combos continue the numbering, so OtherProject1 to OtherProject5 use keys
        ' 6 to 10, matching slots 5 to 9 in Project_Included.
        If Me.ComboBoxOtherProject1.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject1.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_6", Me.ComboBoxOtherProject1.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_6", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxOtherProject2.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject2.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_7", Me.ComboBoxOtherProject2.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_7", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxOtherProject3.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject3.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_8", Me.ComboBoxOtherProject3.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_8", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxOtherProject4.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject4.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_9", Me.ComboBoxOtherProject4.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_9", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
        If Me.ComboBoxOtherProject5.Items.Count > 0 Then
            If Not Me.ComboBoxOtherProject5.SelectedValue = Nothing Then
                If SetVariableValues("report_fc_sheet2_project_10", Me.ComboBoxOtherProject5.SelectedValue.ToString) = False Then MsgBox("Project variable save failed.")
            Else
                If SetVariableValues("report_fc_sheet2_project_10", Nothing) = False Then MsgBox("Project variable save failed.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores each combo from its stored key after the combos are bound. A missing or empty key
    ''' is initialised to "" and the combo is set to value 0. A stored number is selected directly.
    ''' If a save fails, a message is shown and the combo keeps the first row chosen by
    ''' FillData_Project.
    ''' </summary>
    Private Sub frmReportBalanceSheetConsolidated2LP_Load(sender As Object, e As EventArgs)
        ' The shared command must have its connection before FillData_Project runs its query
        ' through it. The 600-second timeout then applies to every query this form sends through
        ' myCommand.
        myCommand.Connection = myConn
        myCommand.CommandTimeout = 600

        ' Must run before the restore steps below. Setting SelectedValue only works once the combo
        ' has a data source with idproject as its ValueMember.
        FillData_Project()
        Dim ReturnValue As String = Nothing
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_1")
        ' An empty stored string also compares equal to Nothing. A key saved as "" or Nothing
        ' therefore takes this branch on every load and is written again as "". Any other stored
        ' text must be an integer, or CUInt throws.
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_1", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                ' Value 0 is selected only after the empty key has been saved. If no row has
                ' idproject 0, the combo ends up with no selection (SelectedIndex -1).
                If ComboBoxProject1.Items.Count > 0 Then ComboBoxProject1.SelectedValue = 0
            End If
        Else
            ' If no bound row carries this id, the combo is left with SelectedIndex -1.
            ' Get_Project_Values then marks that slot "False".
            ComboBoxProject1.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_2")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_2", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject2.Items.Count > 0 Then ComboBoxProject2.SelectedValue = 0
            End If
        Else
            ComboBoxProject2.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_3")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_3", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject3.Items.Count > 0 Then ComboBoxProject3.SelectedValue = 0
            End If
        Else
            ComboBoxProject3.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_4")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_4", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject4.Items.Count > 0 Then ComboBoxProject4.SelectedValue = 0
            End If
        Else
            ComboBoxProject4.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_5")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_5", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject5.Items.Count > 0 Then ComboBoxProject5.SelectedValue = 0
            End If
        Else
            ComboBoxProject5.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ' Keys 6 to 10 restore the other-project combos, in the same order the closing handler
        ' saves them.
        ReturnValue = GetVariableValues("report_fc_sheet2_project_6")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_6", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject1.Items.Count > 0 Then ComboBoxOtherProject1.SelectedValue = 0
            End If
        Else
            ComboBoxOtherProject1.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_7")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_7", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject2.Items.Count > 0 Then ComboBoxOtherProject2.SelectedValue = 0
            End If
        Else
            ComboBoxOtherProject2.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_8")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_8", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject3.Items.Count > 0 Then ComboBoxOtherProject3.SelectedValue = 0
            End If
        Else
            ComboBoxOtherProject3.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_9")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_9", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject4.Items.Count > 0 Then ComboBoxOtherProject4.SelectedValue = 0
            End If
        Else
            ComboBoxOtherProject4.SelectedValue = CUInt(ReturnValue)
        End If
        ReturnValue = Nothing
        ReturnValue = GetVariableValues("report_fc_sheet2_project_10")
        If ReturnValue = Nothing Then
            If SetVariableValues("report_fc_sheet2_project_10", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject5.Items.Count > 0 Then ComboBoxOtherProject5.SelectedValue = 0
            End If
        Else
            ComboBoxOtherProject5.SelectedValue = CUInt(ReturnValue)
        End If
    End Sub

    ''' <summary>
    ''' Sets Project_Included(i) to "True" when combo i has any selected row, and to "False"
    ''' otherwise. Index i maps to stored key i + 1.
    ''' </summary>
    Private Sub Get_Project_Values()
        Dim Project_Included_Dummy As String = Nothing
        Dim i As Integer

        i = 0
        Do Until i > 9
            ' Every slot starts at "False" before the second loop decides its final value.
            Project_Included_Dummy = "False"
            Project_Included(i) = Project_Included_Dummy
            i = i + 1
        Loop

        ' The second loop writes every slot again. It marks each slot "True" first, then lowers it
        ' to "False" only when its combo has no selection.
        i = 0
        Do Until i > 9
            Project_Included(i) = "True"

            ' Holds a row position, not a project id, so the test below is on whether anything is
            ' selected rather than on which project it is.
            Dim project_value As Integer = 0

            Select Case i
                Case 0
                    project_value = ComboBoxProject1.SelectedIndex
                Case 1
                    project_value = ComboBoxProject2.SelectedIndex
                Case 2
                    project_value = ComboBoxProject3.SelectedIndex
                Case 3
                    project_value = ComboBoxProject4.SelectedIndex
                Case 4
                    project_value = ComboBoxProject5.SelectedIndex
                Case 5
                    project_value = ComboBoxOtherProject1.SelectedIndex
                Case 6
                    project_value = ComboBoxOtherProject2.SelectedIndex
                Case 7
                    project_value = ComboBoxOtherProject3.SelectedIndex
                Case 8
                    project_value = ComboBoxOtherProject4.SelectedIndex
                Case 9
                    project_value = ComboBoxOtherProject5.SelectedIndex
            End Select

            ' Only a negative index excludes a project. For example, after a clear button sets
            ' value 0, the slot stays "True" if a row with idproject 0 exists (index 0 or more).
            ' It becomes "False" only if no such row exists, because the combo then drops to index
            ' -1.
            If project_value < 0 Then Project_Included(i) = "False"

            i = i + 1
        Loop
    End Sub

    ''' <summary>
    ''' Reloads dtConsolidated with the consolidated titles and their level names, ordered by level
    ''' and then by title_order within each level. On error the message is shown and the table stays
    ''' cleared or partly filled.
    ''' </summary>
    Private Sub Fill_Consolidated()
        Try
            dtConsolidated.Clear()
            ' The filter reads cl's column, so consolidated rows with no matching level row get
            ' NULL there and are dropped, along with levels 5 and above.
            myCommand.CommandText = "SELECT c.*, cl.gl1_name FROM consolidated c LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cl.idconsolidated_level1 < 5 ORDER BY c.idconsolidated_level1,c.title_order"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtConsolidated)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dtConsolidated_Detail with one project's detail rows, each joined to its
    ''' consolidated title and level name. Each call replaces the previous project's rows, so a
    ''' caller must use them before asking for the next project.
    ''' </summary>
    Private Sub Fill_Consolidated_Detail(ByVal project_id As Integer)
        Try
            dtConsolidated_Detail.Clear()
            myCommand.CommandText = "SELECT cd.*, c.*, cl.gl1_name FROM consolidated_detail cd LEFT JOIN consolidated c ON cd.idconsolidated=c.idconsolidated LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cd.idproject=@project_id"
            ' myCommand is shared by every query here. Without clearing it, a second call would
            ' add a second @project_id to the leftover one.
            myCommand.Parameters.Clear()
            ' The id is bound as text, for example 12 becomes "12", and is matched against
            ' cd.idproject.
            myCommand.Parameters.AddWithValue("@project_id", project_id.ToString)
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtConsolidated_Detail)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ten separate DataSets from the same project query, one per combo, and binds each combo
    ''' to its own table. Each combo shows project_name, returns idproject, and starts on the first
    ''' row (lowest idproject).
    ''' </summary>
    Private Sub FillData_Project()
        Dim dsComboToExcel As DataSet = New DataSet
        Dim dsComboToExcel2 As DataSet = New DataSet
        Dim dsComboToExcel3 As DataSet = New DataSet
        Dim dsComboToExcel4 As DataSet = New DataSet
        Dim dsComboToExcel5 As DataSet = New DataSet
        Dim dsComboToExcel6 As DataSet = New DataSet
        Dim dsComboToExcel7 As DataSet = New DataSet
        Dim dsComboToExcel8 As DataSet = New DataSet
        Dim dsComboToExcel9 As DataSet = New DataSet
        Dim dsComboToExcel10 As DataSet = New DataSet
        ' This adapter belongs to this method and is disposed in Finally. It borrows the shared
        ' myCommand, which stays open for later use.
        Dim compAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Try
            myCommand.CommandText = "SELECT idproject, project_name FROM project ORDER BY idproject"
            dsComboToExcel.Tables.Clear()
            dsComboToExcel2.Tables.Clear()
            dsComboToExcel3.Tables.Clear()
            dsComboToExcel4.Tables.Clear()
            dsComboToExcel5.Tables.Clear()
            dsComboToExcel6.Tables.Clear()
            dsComboToExcel7.Tables.Clear()
            dsComboToExcel8.Tables.Clear()
            dsComboToExcel9.Tables.Clear()
            dsComboToExcel10.Tables.Clear()
            compAdapter.SelectCommand = myCommand
            ' The query runs once per DataSet. Combos bound to one shared table would share a
            ' CurrencyManager, so choosing a project in one combo would move all the others with
            ' it.
            compAdapter.Fill(dsComboToExcel, 0)
            compAdapter.Fill(dsComboToExcel2, 0)
            compAdapter.Fill(dsComboToExcel3, 0)
            compAdapter.Fill(dsComboToExcel4, 0)
            compAdapter.Fill(dsComboToExcel5, 0)
            compAdapter.Fill(dsComboToExcel6, 0)
            compAdapter.Fill(dsComboToExcel7, 0)
            compAdapter.Fill(dsComboToExcel8, 0)
            compAdapter.Fill(dsComboToExcel9, 0)
            compAdapter.Fill(dsComboToExcel10, 0)
            With Me.ComboBoxProject1
                .DataSource = dsComboToExcel.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                ' If the project query returns no rows, setting index 0 throws. The Catch shows
                ' the message, and the combos after the failing one are left unbound.
                .SelectedIndex = 0
            End With
            With Me.ComboBoxProject2
                .DataSource = dsComboToExcel2.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxProject3
                .DataSource = dsComboToExcel3.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxProject4
                .DataSource = dsComboToExcel4.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxProject5
                .DataSource = dsComboToExcel5.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxOtherProject1
                .DataSource = dsComboToExcel6.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxOtherProject2
                .DataSource = dsComboToExcel7.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxOtherProject3
                .DataSource = dsComboToExcel8.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxOtherProject4
                .DataSource = dsComboToExcel9.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
            With Me.ComboBoxOtherProject5
                .DataSource = dsComboToExcel10.Tables(0)
                .DisplayMember = "project_name"
                .ValueMember = "idproject"
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            compAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each clear button sets its combo to value 0, the same default the load step uses for an
    ''' empty stored key. Whether that leaves a row selected depends on whether a project has
    ''' idproject 0 (see Get_Project_Values).
    ''' </summary>
    Private Sub ButtonClear1_Click(sender As Object, e As EventArgs) Handles ButtonClear1.Click
        ComboBoxProject1.SelectedValue = 0
    End Sub

    Private Sub ButtonClear2_Click(sender As Object, e As EventArgs) Handles ButtonClear2.Click
        ComboBoxProject2.SelectedValue = 0
    End Sub

    Private Sub ButtonClear3_Click(sender As Object, e As EventArgs) Handles ButtonClear3.Click
        ComboBoxProject3.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear1_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear1.Click
        ComboBoxOtherProject1.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear2_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear2.Click
        ComboBoxOtherProject2.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear3_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear3.Click
        ComboBoxOtherProject3.SelectedValue = 0
    End Sub

    Private Sub ButtonClear4_Click(sender As Object, e As EventArgs) Handles ButtonClear4.Click
        ComboBoxProject4.SelectedValue = 0
    End Sub

    Private Sub ButtonClear5_Click(sender As Object, e As EventArgs) Handles ButtonClear5.Click
        ComboBoxProject5.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear4_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear4.Click
        ComboBoxOtherProject4.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear5_Click(sender As Object, e As EventArgs) Handles ButtonOtherClear5.Click
        ComboBoxOtherProject5.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Reloads the whole undivided_profits table into dtUndividedProfits with no filter. On error
    ''' the message is shown and the table stays cleared or partly filled.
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
