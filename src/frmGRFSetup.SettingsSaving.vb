' Saves the setup choices when the form closes and loads project data when it opens. On close,
' twenty combo box selections and ten checkbox states are each saved through SetVariableValues
' under keys named report_consolidated_grf_N, report_consolidated_net_N and
' report_consolidated_included_N; a failed save shows a message and the remaining saves still run.
' On load the form reads the user's add right and binds the shared myCommand to myConn.
' Fill_Project then uses myCommand, myAdapter and myTable to load up to ten projects into the
' parallel project_id_array and project_name_array. Fill_Project_Name_Textbox copies those names
' into ten textboxes, so it depends on Fill_Project having run first.
Imports MySql.Data.MySqlClient
Partial Public Class frmGRFSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves run in a fixed order: GRF combos 1 to 10, then Net combos 1 to 10, then checkboxes 1
    ''' to 10. Each call is separate, so one failure shows a message and the rest still run. A combo
    ''' with no items is skipped, so nothing is saved for it. A combo that has items but no
    ''' selection saves Nothing instead.
    ''' </summary>
    Private Sub frmGRFSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Save the variable setups
        If ComboBoxGRF1.Items.Count > 0 Then
            ' With late binding, VB's = treats Nothing as the other side's default value. So a
            ' SelectedValue of 0 or an empty string also counts as no selection and goes to the
            ' Else branch, the same as a real Nothing.
            If Not ComboBoxGRF1.SelectedValue = Nothing Then
                ' SetVariableValues returns False on failure. The selected value is converted with
                ' ToString, so a numeric value such as 12 is saved as the text "12".
                If Not SetVariableValues("report_consolidated_grf_1", ComboBoxGRF1.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                ' Nothing is passed instead of a string, so the variable receives no value when
                ' the list has items but nothing usable is selected.
                If Not SetVariableValues("report_consolidated_grf_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        ' GRF combos 2 to 10 repeat the first block exactly, with only the key suffix changing.
        ' Combo N is always paired with key report_consolidated_grf_N, so a key can't be renamed
        ' in one place alone.
        If ComboBoxGRF2.Items.Count > 0 Then
            If Not ComboBoxGRF2.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_2", ComboBoxGRF2.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF3.Items.Count > 0 Then
            If Not ComboBoxGRF3.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_3", ComboBoxGRF3.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF4.Items.Count > 0 Then
            If Not ComboBoxGRF4.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_4", ComboBoxGRF4.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF5.Items.Count > 0 Then
            If Not ComboBoxGRF5.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_5", ComboBoxGRF5.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF6.Items.Count > 0 Then
            If Not ComboBoxGRF6.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_6", ComboBoxGRF6.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_6", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF7.Items.Count > 0 Then
            If Not ComboBoxGRF7.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_7", ComboBoxGRF7.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_7", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF8.Items.Count > 0 Then
            If Not ComboBoxGRF8.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_8", ComboBoxGRF8.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_8", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF9.Items.Count > 0 Then
            If Not ComboBoxGRF9.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_9", ComboBoxGRF9.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_9", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxGRF10.Items.Count > 0 Then
            If Not ComboBoxGRF10.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_grf_10", ComboBoxGRF10.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_grf_10", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        'NETS
        If ComboBoxNet1.Items.Count > 0 Then
            ' Net combos follow the same rules as the GRF combos: skip when empty, save Nothing
            ' when there is no selection, otherwise save the value's text. They use keys
            ' report_consolidated_net_1 to report_consolidated_net_10.
            If Not ComboBoxNet1.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_1", ComboBoxNet1.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet2.Items.Count > 0 Then
            If Not ComboBoxNet2.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_2", ComboBoxNet2.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet3.Items.Count > 0 Then
            If Not ComboBoxNet3.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_3", ComboBoxNet3.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet4.Items.Count > 0 Then
            If Not ComboBoxNet4.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_4", ComboBoxNet4.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet5.Items.Count > 0 Then
            If Not ComboBoxNet5.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_5", ComboBoxNet5.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet6.Items.Count > 0 Then
            If Not ComboBoxNet6.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_6", ComboBoxNet6.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_6", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet7.Items.Count > 0 Then
            If Not ComboBoxNet7.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_7", ComboBoxNet7.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_7", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet8.Items.Count > 0 Then
            If Not ComboBoxNet8.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_8", ComboBoxNet8.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_8", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet9.Items.Count > 0 Then
            If Not ComboBoxNet9.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_9", ComboBoxNet9.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_9", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxNet10.Items.Count > 0 Then
            If Not ComboBoxNet10.SelectedValue = Nothing Then
                If Not SetVariableValues("report_consolidated_net_10", ComboBoxNet10.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_consolidated_net_10", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        'boolean values
        If Not SetVariableValues("report_consolidated_included_1", CheckBox1.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        ' Checkbox states are saved on every close, with no item or selection check, and the
        ' Boolean Checked value is passed straight through. Each of the ten included keys gets its
        ' own call and its own failure message.
        If Not SetVariableValues("report_consolidated_included_2", CheckBox2.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_3", CheckBox3.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_4", CheckBox4.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_5", CheckBox5.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_6", CheckBox6.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_7", CheckBox7.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_8", CheckBox8.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_9", CheckBox9.Checked) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("report_consolidated_included_10", CheckBox10.Checked) Then
            MsgBox("Project variable save failed.")
        End If
    End Sub

    ''' <summary>
    ''' Handles this form's KeyDown even though the name says frmLoanSetup. Divide and F1 are
    ''' matched, but their branches contain no statements, so those keys cause nothing here.
    ''' </summary>
    Private Sub frmLoanSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Divide

            Case Keys.F1

        End Select

        ' Modifiers must equal Control exactly. Ctrl+S matches, but Ctrl+Shift+S does not, because
        ' Modifiers then holds Control and Shift together. The matched branch is empty.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then

        End If
    End Sub

    ''' <summary>
    ''' Load has to finish before Fill_Project queries the database, because the shared command gets
    ''' its connection here.
    ''' </summary>
    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stores the right that GetAddRight returns for the current user ID and the given label in
        ' AddRight. Nothing else in this form reads it.
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        ' myCommand and myConn are shared fields. Without this line, the query in Fill_Project
        ' would run on a command with no connection.
        myCommand.Connection = myConn
        ' CommandTimeout is in seconds, so 6000 lets a single command run for up to 100 minutes
        ' before the provider gives up.
        myCommand.CommandTimeout = 6000
    End Sub

    ''' <summary>
    ''' Fills the two parallel arrays by index, so slot i of project_id_array and slot i of
    ''' project_name_array always describe the same row.
    ''' </summary>
    Private Sub Fill_Project()
        Try
            ' Every slot from 0 to 9 is cleared first. A shorter result or a failed query then
            ' leaves empty strings instead of names from an earlier fill.
            For iCount As Integer = 0 To 9
                project_id_array(iCount) = ""
                project_name_array(iCount) = ""
            Next

            ' All columns are selected, but only idproject and project_name are read. Because
            ' there is no ORDER BY, which projects land in the ten slots depends on the order the
            ' server returns them.
            myCommand.CommandText = "SELECT * FROM project"
            myAdapter.SelectCommand = myCommand
            ' Fill adds rows to myTable, and myTable is not cleared here. If it already holds rows
            ' from an earlier fill, those rows stay at the front and are the ones copied into the
            ' arrays.
            myAdapter.Fill(myTable)
            With myTable
                If .Rows.Count > 0 Then
                    ' Rows are written one slot per row, up to as many slots as the arrays hold;
                    ' later projects get no slot.
                    For iCount As Integer = 0 To Math.Min(.Rows.Count, project_id_array.Length) - 1
                        ' Worked example: with 3 rows, Math.Min(3, 10) - 1 = 2, so slots 0 to 2
                        ' get data and slots 3 to 9 keep the empty strings from the reset. With 15
                        ' rows the limit is 9, and rows 10 to 14 are not used.
                        project_id_array(iCount) = .Rows(iCount).Item("idproject")
                        project_name_array(iCount) = .Rows(iCount).Item("project_name")
                    Next
                End If
            End With
        Catch ex As Exception
            ' A connection error, a failed query or a missing column is shown only as a message.
            ' The arrays keep whatever was written before the error, which is at least the empty
            ' strings from the reset.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the names from Fill_Project into the ten project textboxes. Run it after
    ''' Fill_Project, so that every slot holds a string.
    ''' </summary>
    Private Sub Fill_Project_Name_Textbox()
        Dim iCount As Integer

        With Me
            ' The Select maps each index to one textbox: index 0 goes to TextBoxProject1 and index
            ' 9 to TextBoxProject10. Adding an eleventh box would need both a new Case and a
            ' larger loop bound.
            For iCount = 0 To 9
                Select Case iCount
                    Case Is = 0
                        ' After Fill_Project, unused slots hold empty strings, so textboxes past
                        ' the last project are blanked. With 3 projects, TextBoxProject4 to
                        ' TextBoxProject10 show nothing.
                        TextBoxProject1.Text = project_name_array(iCount).ToString
                    Case Is = 1
                        TextBoxProject2.Text = project_name_array(iCount).ToString
                    Case Is = 2
                        TextBoxProject3.Text = project_name_array(iCount).ToString
                    Case Is = 3
                        TextBoxProject4.Text = project_name_array(iCount).ToString
                    Case Is = 4
                        TextBoxProject5.Text = project_name_array(iCount).ToString
                    Case Is = 5
                        TextBoxProject6.Text = project_name_array(iCount).ToString
                    Case Is = 6
                        TextBoxProject7.Text = project_name_array(iCount).ToString
                    Case Is = 7
                        TextBoxProject8.Text = project_name_array(iCount).ToString
                    Case Is = 8
                        TextBoxProject9.Text = project_name_array(iCount).ToString
                    Case Is = 9
                        TextBoxProject10.Text = project_name_array(iCount).ToString
                End Select
            Next
        End With
    End Sub
End Class
