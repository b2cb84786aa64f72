' Lets the user pick up to ten projects for a report, remembers those picks between sessions, and
' loads the supporting consolidated and undivided-profit tables. The load handler binds every
' combo box to the project table through FillData_Project, then restores each pick from a stored
' variable. The close handler writes each pick back under the same key. Get_Project_Values turns
' the ten picks into "True"/"False" flags in Project_Included. Every query reuses the single
' myCommand, so its connection must be set before any fill, and each method replaces its
' CommandText and parameters in turn.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportIncomeSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result tables for the fill methods. Each must already be created, because the fills call
    ''' Clear on them first; a Nothing table throws, and the Try block turns that into a message
    ''' box.
    ''' </summary>
    Dim dtUndividedProfits As DataTable
    Dim dtConsolidated As DataTable
    Dim dtConsolidated_Detail As DataTable


    ''' <summary>
    ''' One "True"/"False" flag per combo box, slots 0 to 9. Get_Project_Values writes indexes 0 to
    ''' 9, so the array needs at least ten slots before that call.
    ''' </summary>
    Dim Project_Included() As String

    ''' <summary>
    ''' Shared by every query in the class. Each fill overwrites CommandText, so a query's result
    ''' must be read before the next fill starts.
    ''' </summary>
    Dim myCommand As MySqlCommand
    Dim myAdapter As MySqlDataAdapter

    ''' <summary>
    ''' ComboBoxProject1 to 5 use stored keys project_1 to project_5 and flag slots 0 to 4.
    ''' ComboBoxOtherProject1 to 5 use keys project_6 to project_10 and slots 5 to 9.
    ''' </summary>
    Friend WithEvents ComboBoxProject1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject5 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Saves each combo's current pick under its key, project_1 to project_10. Each save that
    ''' reports failure raises its own message box, so up to ten can appear.
    ''' </summary>
    Private Sub frmReportItemizedOtherAssetsLP2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' A combo with no items is skipped, so a failed or empty bind leaves the previously saved
        ' value in place instead of clearing it.
        If ComboBoxProject1.Items.Count > 0 Then
            ' When SelectedValue compares equal to Nothing, as it does with no row selected, the
            ' key is saved as Nothing instead of a project id.
            If (Not ComboBoxProject1.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_1", ComboBoxProject1.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject2.Items.Count > 0 Then
            If (Not ComboBoxProject2.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_2", ComboBoxProject2.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject3.Items.Count > 0 Then
            If (Not ComboBoxProject3.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_3", ComboBoxProject3.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject4.Items.Count > 0 Then
            If (Not ComboBoxProject4.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_4", ComboBoxProject4.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject5.Items.Count > 0 Then
            If (Not ComboBoxProject5.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_5", ComboBoxProject5.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        ' From here the "other" combos continue the key numbering at 6, so ComboBoxOtherProject1
        ' is stored as report_fc_sheet2_project_6.
        If ComboBoxOtherProject1.Items.Count > 0 Then
            If (Not ComboBoxOtherProject1.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_6", ComboBoxOtherProject1.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_6", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject2.Items.Count > 0 Then
            If (Not ComboBoxOtherProject2.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_7", ComboBoxOtherProject2.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_7", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject3.Items.Count > 0 Then
            If (Not ComboBoxOtherProject3.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_8", ComboBoxOtherProject3.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_8", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject4.Items.Count > 0 Then
            If (Not ComboBoxOtherProject4.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_9", ComboBoxOtherProject4.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_9", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject5.Items.Count > 0 Then
            If (Not ComboBoxOtherProject5.SelectedValue = Nothing) Then
                If Not SetVariableValues("report_fc_sheet2_project_10", ComboBoxOtherProject5.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_fc_sheet2_project_10", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Restores the ten picks saved by the close handler. The combos must be bound by
    ''' FillData_Project before SelectedValue is assigned, because SelectedValue can only match rows
    ''' once DataSource and ValueMember are set.
    ''' </summary>
    Private Sub frmReportBalanceSheetConsolidated2LP_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Must come before the FillData_Project call, since that call runs its query on this same
        ' command. CommandTimeout is in seconds, so each query may run for up to ten minutes.
        myCommand.Connection = myConn
        myCommand.CommandTimeout = 600

        'Fill ComboBoxes
        Call FillData_Project()

        'Load Last Inputs
        Dim val As String = Nothing

        ' Example: a stored "12" goes through CUInt to 12 and selects the project row whose
        ' idproject is 12.
        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_1")
        ' VB string comparison treats Nothing and "" as equal, so a stored empty string also lands
        ' here and is written back as "" rather than being passed to CUInt.
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_1", "") Then
                MsgBox("Project variable save failed.")
            Else
                ' Only after the empty value has been saved is the combo moved to id 0. If the
                ' save fails, the combo keeps the first row that FillData_Project selected.
                If ComboBoxProject1.Items.Count > 0 Then
                    ComboBoxProject1.SelectedValue = 0
                End If
            End If
        Else
            ' CUInt throws on text that is not a whole number. The value must also match an
            ' idproject in the bound table, or the combo is left with no selection.
            ComboBoxProject1.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_2")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_2", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject2.Items.Count > 0 Then
                    ComboBoxProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject2.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_3")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_3", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject3.Items.Count > 0 Then
                    ComboBoxProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject3.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_4")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_4", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject4.Items.Count > 0 Then
                    ComboBoxProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject4.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_5")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_5", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject5.Items.Count > 0 Then
                    ComboBoxProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject5.SelectedValue = CUInt(val)
        End If

        ' From here the keys 6 to 10 feed ComboBoxOtherProject1 to 5, matching the mapping used
        ' when the form closes.
        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_6")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_6", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject1.Items.Count > 0 Then
                    ComboBoxOtherProject1.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject1.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_7")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_7", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject2.Items.Count > 0 Then
                    ComboBoxOtherProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject2.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_8")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_8", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject3.Items.Count > 0 Then
                    ComboBoxOtherProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject3.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_9")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_9", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject4.Items.Count > 0 Then
                    ComboBoxOtherProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject4.SelectedValue = CUInt(val)
        End If

        val = Nothing
        val = GetVariableValues("report_fc_sheet2_project_10")
        If val = Nothing Then
            If Not SetVariableValues("report_fc_sheet2_project_10", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject5.Items.Count > 0 Then
                    ComboBoxOtherProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject5.SelectedValue = CUInt(val)
        End If
    End Sub

    ''' <summary>
    ''' Turns the combo selections into flags by SelectedIndex alone, not by project id. Any row
    ''' that is selected counts as included, even a row reached through id 0.
    ''' </summary>
    Private Sub Get_Project_Values()
        Dim val As String = Nothing

        ' Resets every slot first, so no flag from an earlier call survives.
        For ndx As Integer = 0 To 9
            val = "False"
            Project_Included(ndx) = val
        Next

        ' Each slot starts as "True" and is set back to "False" when its combo has no selection.
        ' For example, with ComboBoxOtherProject2 at SelectedIndex -1, slot 6 ends as "False" and
        ' the other slots stay "True".
        For ndx As Integer = 0 To 9
            Project_Included(ndx) = "True"
            Dim ival As Integer = 0
            Select Case ndx
                Case 0
                    ival = ComboBoxProject1.SelectedIndex
                Case 1
                    ival = ComboBoxProject2.SelectedIndex
                Case 2
                    ival = ComboBoxProject3.SelectedIndex
                Case 3
                    ival = ComboBoxProject4.SelectedIndex
                Case 4
                    ival = ComboBoxProject5.SelectedIndex
                Case 5
                    ival = ComboBoxOtherProject1.SelectedIndex
                Case 6
                    ival = ComboBoxOtherProject2.SelectedIndex
                Case 7
                    ival = ComboBoxOtherProject3.SelectedIndex
                Case 8
                    ival = ComboBoxOtherProject4.SelectedIndex
                Case 9
                    ival = ComboBoxOtherProject5.SelectedIndex
            End Select
            If ival < 0 Then
                Project_Included(ndx) = "False"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads every consolidated line whose level-1 group id is 5 or higher, with that group's name
    ''' attached.
    ''' </summary>
    Private Sub Fill_Consolidated()
        Try
            dtConsolidated.Clear()
            ' The WHERE test on cl drops rows with no matching level-1 group, so the LEFT JOIN
            ' acts like an inner join here. Rows come sorted by group, then by title_order.
            myCommand.CommandText = "SELECT c.*, cl.gl1_name FROM consolidated c LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cl.idconsolidated_level1 >= 5 ORDER BY c.idconsolidated_level1,c.title_order"

            myAdapter.SelectCommand = myCommand

            ' Clear runs first so a repeated call replaces the rows instead of adding to them. On
            ' any error only a message box is shown, and the table may be left empty.
            myAdapter.Fill(dtConsolidated)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the consolidated detail rows for one project id. Each row is joined to its
    ''' consolidated line and that line's level-1 group name.
    ''' </summary>
    Private Sub Fill_Consolidated_Detail(ByVal project_id As Integer)
        Try
            dtConsolidated_Detail.Clear()
            myCommand.CommandText = "SELECT cd.*, c.*, cl.gl1_name FROM consolidated_detail cd LEFT JOIN consolidated c ON cd.idconsolidated=c.idconsolidated LEFT JOIN consolidated_level1 cl ON c.idconsolidated_level1=cl.idconsolidated_level1 WHERE cd.idproject=@idproject"
            ' Clearing before and after keeps @idproject from leaking into other queries that
            ' share myCommand. If Fill throws, the second Clear is skipped, and the parameter
            ' stays until the next call here clears it.
            myCommand.Parameters.Clear()
            ' The id is sent as text through CStr. For example, 7 becomes "7", and the server
            ' compares that to idproject.
            myCommand.Parameters.AddWithValue("@idproject", CStr(project_id))

            myAdapter.SelectCommand = myCommand

            myAdapter.Fill(dtConsolidated_Detail)
            myCommand.Parameters.Clear()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds all ten combo boxes to the project list, ordered by idproject, showing project_name
    ''' and using idproject as the value.
    ''' </summary>
    Private Sub FillData_Project()
        ' Each combo gets its own DataSet, filled with the same query. Combos bound to one shared
        ' table on a form share one binding position, so changing one combo would move all of
        ' them.
        Dim dsProject1 As New DataSet()
        Dim dsProject2 As New DataSet()
        Dim dsProject3 As New DataSet()
        Dim dsProject4 As New DataSet()
        Dim dsProject5 As New DataSet()
        Dim dsOtherProject1 As New DataSet()
        Dim dsOtherProject2 As New DataSet()
        Dim dsOtherProject3 As New DataSet()
        Dim dsOtherProject4 As New DataSet()
        Dim dsOtherProject5 As New DataSet()
        ' Only this local adapter is disposed in Finally. myCommand is left intact for the other
        ' queries.
        Dim da As New MySqlDataAdapter()

        Try
            myCommand.CommandText = "SELECT idproject, project_name FROM project ORDER BY idproject"

            dsProject1.Tables.Clear()
            dsProject2.Tables.Clear()
            dsProject3.Tables.Clear()
            dsProject4.Tables.Clear()
            dsProject5.Tables.Clear()
            dsOtherProject1.Tables.Clear()
            dsOtherProject2.Tables.Clear()
            dsOtherProject3.Tables.Clear()
            dsOtherProject4.Tables.Clear()
            dsOtherProject5.Tables.Clear()

            da.SelectCommand = myCommand

            ' This runs the same SELECT ten times, once per DataSet.
            da.Fill(dsProject1, 0)
            da.Fill(dsProject2, 0)
            da.Fill(dsProject3, 0)
            da.Fill(dsProject4, 0)
            da.Fill(dsProject5, 0)
            da.Fill(dsOtherProject1, 0)
            da.Fill(dsOtherProject2, 0)
            da.Fill(dsOtherProject3, 0)
            da.Fill(dsOtherProject4, 0)
            da.Fill(dsOtherProject5, 0)

            ' The combos are bound in order. If the project table is empty, setting SelectedIndex
            ' to 0 on the first combo throws, the catch shows the message, and every remaining
            ' combo stays unbound with no items. The Items.Count checks in the load and close
            ' handlers guard against that case.
            ComboBoxProject1.DataSource = dsProject1.Tables(0)
            ComboBoxProject1.DisplayMember = "project_name"
            ComboBoxProject1.ValueMember = "idproject"
            ComboBoxProject1.SelectedIndex = 0

            ComboBoxProject2.DataSource = dsProject2.Tables(0)
            ComboBoxProject2.DisplayMember = "project_name"
            ComboBoxProject2.ValueMember = "idproject"
            ComboBoxProject2.SelectedIndex = 0

            ComboBoxProject3.DataSource = dsProject3.Tables(0)
            ComboBoxProject3.DisplayMember = "project_name"
            ComboBoxProject3.ValueMember = "idproject"
            ComboBoxProject3.SelectedIndex = 0

            ComboBoxProject4.DataSource = dsProject4.Tables(0)
            ComboBoxProject4.DisplayMember = "project_name"
            ComboBoxProject4.ValueMember = "idproject"
            ComboBoxProject4.SelectedIndex = 0

            ComboBoxProject5.DataSource = dsProject5.Tables(0)
            ComboBoxProject5.DisplayMember = "project_name"
            ComboBoxProject5.ValueMember = "idproject"
            ComboBoxProject5.SelectedIndex = 0

            ComboBoxOtherProject1.DataSource = dsOtherProject1.Tables(0)
            ComboBoxOtherProject1.DisplayMember = "project_name"
            ComboBoxOtherProject1.ValueMember = "idproject"
            ComboBoxOtherProject1.SelectedIndex = 0

            ComboBoxOtherProject2.DataSource = dsOtherProject2.Tables(0)
            ComboBoxOtherProject2.DisplayMember = "project_name"
            ComboBoxOtherProject2.ValueMember = "idproject"
            ComboBoxOtherProject2.SelectedIndex = 0

            ComboBoxOtherProject3.DataSource = dsOtherProject3.Tables(0)
            ComboBoxOtherProject3.DisplayMember = "project_name"
            ComboBoxOtherProject3.ValueMember = "idproject"
            ComboBoxOtherProject3.SelectedIndex = 0

            ComboBoxOtherProject4.DataSource = dsOtherProject4.Tables(0)
            ComboBoxOtherProject4.DisplayMember = "project_name"
            ComboBoxOtherProject4.ValueMember = "idproject"
            ComboBoxOtherProject4.SelectedIndex = 0

            ComboBoxOtherProject5.DataSource = dsOtherProject5.Tables(0)
            ComboBoxOtherProject5.DisplayMember = "project_name"
            ComboBoxOtherProject5.ValueMember = "idproject"
            ComboBoxOtherProject5.SelectedIndex = 0

        Catch ex As Exception
            ' Any failure leaves the combos bound so far in place and shows only the error text.
            MsgBox(ex.Message)
        Finally
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears a pick by selecting id 0. When no project has idproject 0, the combo ends with no
    ''' selection, which Get_Project_Values then reads as "False".
    ''' </summary>
    Private Sub ButtonClear1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxProject1.SelectedValue = 0
    End Sub

    Private Sub ButtonClear2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxProject2.SelectedValue = 0
    End Sub

    Private Sub ButtonClear3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxProject3.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Same clearing rule for the first "other" combo, stored under key project_6.
    ''' </summary>
    Private Sub ButtonOtherClear1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxOtherProject1.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxOtherProject2.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxOtherProject3.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' The Project4, Project5 and Other4 and 5 clear handlers work the same way on their combos.
    ''' </summary>
    Private Sub ButtonClear4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxProject4.SelectedValue = 0
    End Sub
    Private Sub ButtonClear5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxProject5.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxOtherProject4.SelectedValue = 0
    End Sub

    Private Sub ButtonOtherClear5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBoxOtherProject5.SelectedValue = 0
    End Sub


    ''' <summary>
    ''' Loads every undivided_profits row into dtUndividedProfits. Clearing first means repeated
    ''' calls hold one copy of the rows, not an accumulated set.
    ''' </summary>
    Private Sub Fill_Undivided_Profits()
        Try
            dtUndividedProfits.Clear()
            myCommand.CommandText = "SELECT * FROM undivided_profits"

            myAdapter.SelectCommand = myCommand

            ' The command still carries whatever CommandText the previous fill left; it is
            ' replaced just above. Errors surface only as a message box.
            myAdapter.Fill(dtUndividedProfits)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
