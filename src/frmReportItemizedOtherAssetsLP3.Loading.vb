' Remembers which projects are picked in ten combo boxes (five project lists and five
' other-project lists) and turns those picks into inputs for a report. On load the form points its
' MySQL command at the shared connection, fills the lists, then restores each pick from a stored
' variable keyed by slot name. On close it writes each current pick back under the same key, so
' the next load sees it. Get_Project_Values and Get_Filter_Asset_String both work on the same ten
' slots numbered 0 to 9. Slots 0 to 4 are the project lists and 5 to 9 are the other-project
' lists, which is the order Get_Project_Values reads them in.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportItemizedOtherAssetsLP3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows read by Get_Filter_Asset_String. Whenever it has rows, it must carry columns
    ''' project1_idgl4 through project10_idgl4, because they are read by name.
    ''' </summary>
    Private dtOtherAssets As DataTable
    ''' <summary>
    ''' Ten "True"/"False" strings, one per slot, set by Get_Project_Values. It is declared without
    ''' bounds, so it must already be sized to at least ten entries before that method runs.
    ''' </summary>
    Private Project_Included() As String

    ''' <summary>
    ''' Dim creates no instance, so an object must be assigned here before the load handler sets its
    ''' connection.
    ''' </summary>
    Dim myCommand As MySqlCommand

    ''' <summary>
    ''' Saves the current pick of every combo box under its own variable key. A failed save only
    ''' shows a message, and the remaining boxes are still saved.
    ''' </summary>
    Private Sub frmReportItemizedOtherAssetsLP2_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        ' A box with no items is skipped, so its stored value stays as it was rather than being
        ' cleared.
        If ComboBoxProject1.Items.Count > 0 Then
            ' This is VB's loose equality on an Object, so a value equal to its type's default
            ' also takes the else branch, not only a missing one.
            If Not ComboBoxProject1.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_project_1", ComboBoxProject1.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                ' Storing Nothing marks the slot as unset. The load handler treats that the same
                ' as a missing value and resets the slot.
                If Not SetVariableValues("report_other_asset1_project_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxProject2.Items.Count > 0 Then
            If Not ComboBoxProject2.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_project_2", ComboBoxProject2.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_project_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxProject3.Items.Count > 0 Then
            If Not ComboBoxProject3.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_project_3", ComboBoxProject3.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_project_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxProject4.Items.Count > 0 Then
            If Not ComboBoxProject4.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_project_4", ComboBoxProject4.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_project_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxProject5.Items.Count > 0 Then
            If Not ComboBoxProject5.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_project_5", ComboBoxProject5.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_project_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        ' The other-project boxes use the same pattern under their own keys, so the two groups are
        ' restored independently.
        If ComboBoxOtherProject1.Items.Count > 0 Then
            If Not ComboBoxOtherProject1.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_other_project_1", ComboBoxOtherProject1.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_other_project_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxOtherProject2.Items.Count > 0 Then
            If Not ComboBoxOtherProject2.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_other_project_2", ComboBoxOtherProject2.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_other_project_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxOtherProject3.Items.Count > 0 Then
            If Not ComboBoxOtherProject3.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_other_project_3", ComboBoxOtherProject3.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_other_project_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxOtherProject4.Items.Count > 0 Then
            If Not ComboBoxOtherProject4.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_other_project_4", ComboBoxOtherProject4.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_other_project_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
        If ComboBoxOtherProject5.Items.Count > 0 Then
            If Not ComboBoxOtherProject5.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset1_other_project_5", ComboBoxOtherProject5.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset1_other_project_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores every pick saved by the close handler. For each slot it reads the stored text and
    ''' either selects that value or, when nothing usable is stored, creates the key and selects 0.
    ''' </summary>
    Private Sub frmReportBalanceSheetConsolidated2LP_Load(sender As System.Object, e As System.EventArgs)
        ' myConn is the connection shared with the rest of the program. The command needs it
        ' before any query this form issues.
        myCommand.Connection = myConn

        ' CommandTimeout is in seconds, so report queries may run up to ten minutes before timing
        ' out.
        myCommand.CommandTimeout = 600

        ' The lists must be filled before any SelectedValue is set below, because a value can only
        ' be selected once the bound items exist.
        Call FillData_Project()

        Dim s As String = Nothing

        s = Nothing
        s = GetVariableValues("report_other_asset1_project_1")
        ' A String compared with Nothing is also true for "", so a slot stored as empty is handled
        ' the same as one never stored.
        If s = Nothing Then
            ' Writing "" creates the key, so later loads find it. The default pick of 0 is applied
            ' only when that write succeeds and the list has items.
            If Not SetVariableValues("report_other_asset1_project_1", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject1.Items.Count > 0 Then
                    ComboBoxProject1.SelectedValue = 0
                End If
            End If
        Else
            ' CUInt requires the stored text to be a whole number within UInteger range. Any other
            ' text raises an error here, and this method has no handler for it.
            ComboBoxProject1.SelectedValue = CUInt(s)
        End If

        ' The same read, default and restore steps repeat for each remaining slot, each under its
        ' own key and its own combo box.
        s = Nothing
        s = GetVariableValues("report_other_asset1_project_2")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_project_2", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject2.Items.Count > 0 Then
                    ComboBoxProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject2.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_project_3")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_project_3", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject3.Items.Count > 0 Then
                    ComboBoxProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject3.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_project_4")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_project_4", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject4.Items.Count > 0 Then
                    ComboBoxProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject4.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_project_5")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_project_5", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject5.Items.Count > 0 Then
                    ComboBoxProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject5.SelectedValue = CUInt(s)
        End If


        ' The five other-project slots follow the same rules. For example, stored text "7" gives
        ' CUInt("7") = 7, which is then assigned as that box's selected value.
        s = Nothing
        s = GetVariableValues("report_other_asset1_other_project_1")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_other_project_1", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject1.Items.Count > 0 Then
                    ComboBoxOtherProject1.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject1.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_other_project_2")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_other_project_2", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject2.Items.Count > 0 Then
                    ComboBoxOtherProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject2.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_other_project_3")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_other_project_3", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject3.Items.Count > 0 Then
                    ComboBoxOtherProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject3.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_other_project_4")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_other_project_4", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject4.Items.Count > 0 Then
                    ComboBoxOtherProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject4.SelectedValue = CUInt(s)
        End If

        s = Nothing
        s = GetVariableValues("report_other_asset1_other_project_5")
        If s = Nothing Then
            If Not SetVariableValues("report_other_asset1_other_project_5", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject5.Items.Count > 0 Then
                    ComboBoxOtherProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject5.SelectedValue = CUInt(s)
        End If

    End Sub

    ''' <summary>
    ''' Produces one flag per slot: "True" when that combo box has a selected item, "False" when its
    ''' SelectedIndex is -1. For example, if only ComboBoxProject1 and ComboBoxOtherProject2 have
    ''' picks, entries 0 and 6 are "True" and the other eight are "False".
    ''' </summary>
    Private Sub Get_Project_Values()
        Dim s As String = Nothing
        Dim proj As Integer


        ' Every entry starts at "False", so each slot holds a definite value before the selection
        ' checks.
        For proj = 0 To 9
            s = "False"
            Project_Included(proj) = s
        Next

        For proj = 0 To 9
            ' Each slot is assumed included, then turned back to "False" below if its box has no
            ' selection.
            Project_Included(proj) = "True"
            Dim m As Integer = 0
            ' The case numbers fix the slot order: 0 to 4 map to the project boxes and 5 to 9 to
            ' the other-project boxes.
            Select Case proj
                Case 0
                    m = ComboBoxProject1.SelectedIndex
                Case 1
                    m = ComboBoxProject2.SelectedIndex
                Case 2
                    m = ComboBoxProject3.SelectedIndex
                Case 3
                    m = ComboBoxProject4.SelectedIndex
                Case 4
                    m = ComboBoxProject5.SelectedIndex
                Case 5
                    m = ComboBoxOtherProject1.SelectedIndex
                Case 6
                    m = ComboBoxOtherProject2.SelectedIndex
                Case 7
                    m = ComboBoxOtherProject3.SelectedIndex
                Case 8
                    m = ComboBoxOtherProject4.SelectedIndex
                Case 9
                    m = ComboBoxOtherProject5.SelectedIndex
            End Select
            ' A selected index of 0 or more counts as included, whatever value that item carries.
            If m < 0 Then
                Project_Included(proj) = "False"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a SQL condition that matches g.idgl4 against every non-null value in one slot's
    ''' column of dtOtherAssets. Slot n reads column project(n+1)_idgl4. The result is "" when the
    ''' table has no rows, the slot is outside 0 to 9, every value is null, or an error occurs.
    ''' </summary>
    Private Function Get_Filter_Asset_String(ByVal project_id As String) As String
        ' The return value starts as "", so every early exit and the error path return an empty
        ' condition.
        Get_Filter_Asset_String = ""
        Try
            Dim counter As Integer = 0
            Dim sResult As String = ""
            Dim i As Integer

            With dtOtherAssets
                If .Rows.Count > 0 Then
                    ' project_id is a String compared against Integer cases, so VB converts it to
                    ' a number first. "3" matches Case 3, while text that is not numeric raises a
                    ' cast error, which the Catch below reports.
                    Select Case project_id
                        Case 0
                            For i = 0 To .Rows.Count - 1
                                ' Rows with a null value in the slot's column add nothing to the
                                ' list.
                                If Not IsDBNull(.Rows(i).Item("project1_idgl4")) Then
                                    ' The counter makes " OR " go only between terms. For example,
                                    ' values 101, null and 205 in project1_idgl4 with slot "0"
                                    ' give " g.idgl4 = '101'  OR  g.idgl4 = '205' ".
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    ' Each value is concatenated into the SQL text inside single
                                    ' quotes. The condition names alias g, so it only fits a query
                                    ' where the table holding idgl4 is aliased g.
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project1_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        ' Slots 1 to 9 repeat the same loop on project2_idgl4 through
                        ' project10_idgl4.
                        Case 1
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project2_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project2_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 2
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project3_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project3_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 3
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project4_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project4_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 4
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project5_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project5_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 5
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project6_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project6_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 6
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project7_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project7_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 7
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project8_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project8_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 8
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project9_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project9_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                        Case 9
                            For i = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(i).Item("project10_idgl4")) Then
                                    If counter > 0 Then
                                        sResult = sResult & " OR "
                                    End If
                                    sResult = sResult & " g.idgl4 = " & "'" & .Rows(i).Item("project10_idgl4") & "' "
                                    counter = counter + 1
                                End If
                            Next
                    End Select

                    ' The condition has no surrounding parentheses, so a caller joining it to
                    ' other conditions with AND must add them to keep the OR terms grouped.
                    Get_Filter_Asset_String = sResult

                End If
            End With
        Catch myerror As Exception
            ' Any error, including a missing column or an unset dtOtherAssets, is shown to the
            ' user. The function then returns the initial "".
            MsgBox(myerror.Message)
        End Try
    End Function

End Class
