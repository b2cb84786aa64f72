' Keeps the project choices of a Windows form across sessions and builds SQL filter text for the
' selected projects' assets. On load it prepares the shared MySQL command, fills the project lists
' through FillData_Project, and then restores each of the ten combo boxes from its own saved
' variable. On close it writes each combo box's current selection back under the same key, so the
' two handlers must keep using matching key names. Get_Project_Values turns ProjectNumber into ten
' "True"/"False" flags. Get_Filter_Asset_String turns one project column of dtOtherAssets into an
' OR chain of idgl4 equality tests.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportItemizedOtherAssetsLP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of leading projects that Get_Project_Values marks "True"; a value of 0 or less leaves
    ''' every flag "False".
    ''' </summary>
    Private ProjectNumber As Integer

    ''' <summary>
    ''' Source rows for Get_Filter_Asset_String, which reads the columns project1_idgl4 through
    ''' project10_idgl4 from them; a DBNull cell in a column is skipped.
    ''' </summary>
    Private dtOtherAssets As DataTable

    ''' <summary>
    ''' Ten string flags, "True" or "False", indexed 0 to 9 by project position; the strings are
    ''' literal text, not Booleans.
    ''' </summary>
    Private Project_Included() As String

    ''' <summary>
    ''' Shared command whose connection and 600-second timeout are set in the load handler, so it
    ''' must be initialised before that handler runs.
    ''' </summary>
    Private myCommand As MySqlCommand

    ''' <summary>
    ''' Set to an empty string only when the license check passes; otherwise it keeps its prior
    ''' value, which is Nothing unless set elsewhere.
    ''' </summary>
    Private LimitString As String

    ''' <summary>
    ''' Saves each combo box's selection under its own report_other_asset2_* key so the load handler
    ''' can restore it. A box with no items is skipped and keeps its previously saved value. A box
    ''' with items but no selection has Nothing written to its key. Each failed save shows its own
    ''' message, so several boxes failing gives several messages.
    ''' </summary>
    Private Sub frmReportItemizedOtherAssetsLP2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If ComboBoxProject1.Items.Count > 0 Then
            ' SelectedValue is an Object, so this comparison with Nothing is late-bound, and
            ' ToString is reached only when a value is present.
            If Not ComboBoxProject1.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_project_1", ComboBoxProject1.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_project_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        ' The same save pattern repeats for project boxes 2 to 5 and other-project boxes 1 to 5,
        ' each with its own key suffix.
        If ComboBoxProject2.Items.Count > 0 Then
            If Not ComboBoxProject2.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_project_2", ComboBoxProject2.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_project_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject3.Items.Count > 0 Then
            If Not ComboBoxProject3.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_project_3", ComboBoxProject3.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_project_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject4.Items.Count > 0 Then
            If Not ComboBoxProject4.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_project_4", ComboBoxProject4.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_project_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxProject5.Items.Count > 0 Then
            If Not ComboBoxProject5.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_project_5", ComboBoxProject5.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_project_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject1.Items.Count > 0 Then
            If Not ComboBoxOtherProject1.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_other_project_1", ComboBoxOtherProject1.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_other_project_1", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject2.Items.Count > 0 Then
            If Not ComboBoxOtherProject2.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_other_project_2", ComboBoxOtherProject2.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_other_project_2", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject3.Items.Count > 0 Then
            If Not ComboBoxOtherProject3.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_other_project_3", ComboBoxOtherProject3.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_other_project_3", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject4.Items.Count > 0 Then
            If Not ComboBoxOtherProject4.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_other_project_4", ComboBoxOtherProject4.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_other_project_4", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxOtherProject5.Items.Count > 0 Then
            If Not ComboBoxOtherProject5.SelectedValue = Nothing Then
                If Not SetVariableValues("report_other_asset2_other_project_5", ComboBoxOtherProject5.SelectedValue.ToString()) Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                If Not SetVariableValues("report_other_asset2_other_project_5", Nothing) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Restores the ten combo boxes in the same order and under the same keys that the close
    ''' handler writes. A missing key is created as an empty string and selects value 0. A stored
    ''' value is converted with CUInt and assigned as SelectedValue.
    ''' </summary>
    Private Sub frmReportBalanceSheetConsolidated2LP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only a passing license check clears LimitString; a failing check leaves it unchanged and
        ' carries on loading.
        If Check_License_Key_ItemizedScheduleOfAssets() Then
            LimitString = ""
        End If

        ' The connection comes from Module1's shared connection object, so every query run through
        ' myCommand uses that one connection.
        myCommand.Connection = Module1.myConn
        ' CommandTimeout is in seconds, so a query may run up to ten minutes before the provider
        ' gives up.
        myCommand.CommandTimeout = 600


        ' The lists must be filled before any SelectedValue is assigned below, because a combo box
        ' can select only a value that exists among its bound items.
        FillData_Project()

        Dim project_value As String = Nothing
        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_project_1")
        ' String comparison with Nothing in VB treats Nothing as "", so a stored empty string also
        ' takes this branch. On every load it is rewritten as "" and reset to 0, and it never
        ' reaches CUInt.
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_project_1", "") Then
                MsgBox("Project variable save failed.")
            Else
                ' Setting SelectedValue on an empty list is skipped. The key has already been
                ' written as "", so the next load takes this branch again.
                If ComboBoxProject1.Items.Count > 0 Then
                    ComboBoxProject1.SelectedValue = 0
                End If
            End If
        Else
            ' A stored value that is not a whole number makes CUInt throw here. Nothing in this
            ' handler catches that, so the rest of the restore is skipped.
            ComboBoxProject1.SelectedValue = CUInt(project_value)
        End If

        ' project_value is reset before each lookup so that one key's result cannot carry over to
        ' the next, and the same restore pattern repeats for the remaining nine keys.
        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_project_2")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_project_2", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject2.Items.Count > 0 Then
                    ComboBoxProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject2.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_project_3")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_project_3", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject3.Items.Count > 0 Then
                    ComboBoxProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject3.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_project_4")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_project_4", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject4.Items.Count > 0 Then
                    ComboBoxProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject4.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_project_5")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_project_5", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxProject5.Items.Count > 0 Then
                    ComboBoxProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxProject5.SelectedValue = CUInt(project_value)
        End If

        ' The other-project boxes use the report_other_asset2_other_project_N keys, which match
        ' those written on close.
        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_other_project_1")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_other_project_1", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject1.Items.Count > 0 Then
                    ComboBoxOtherProject1.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject1.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_other_project_2")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_other_project_2", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject2.Items.Count > 0 Then
                    ComboBoxOtherProject2.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject2.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_other_project_3")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_other_project_3", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject3.Items.Count > 0 Then
                    ComboBoxOtherProject3.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject3.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_other_project_4")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_other_project_4", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject4.Items.Count > 0 Then
                    ComboBoxOtherProject4.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject4.SelectedValue = CUInt(project_value)
        End If

        project_value = Nothing
        project_value = GetVariableValues("report_other_asset2_other_project_5")
        If project_value = Nothing Then
            If Not SetVariableValues("report_other_asset2_other_project_5", "") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxOtherProject5.Items.Count > 0 Then
                    ComboBoxOtherProject5.SelectedValue = 0
                End If
            End If
        Else
            ComboBoxOtherProject5.SelectedValue = CUInt(project_value)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds Project_Included from ProjectNumber. Example: ProjectNumber = 3 gives indexes 0, 1
    ''' and 2 as "True" and 3 to 9 as "False". The array must have at least ten elements, and
    ''' ProjectNumber must not exceed ten, or indexing past the end throws.
    ''' </summary>
    Private Sub Get_Project_Values()
        Dim value As String = Nothing
        Dim count As Integer

        ' All ten flags are reset first, so a smaller ProjectNumber than on a previous call clears
        ' the stale "True" entries.
        For count = 0 To 9
            value = "False"

            Project_Included(count) = value
        Next

        ' Indexes run from 0, so project N is flag N - 1; with ProjectNumber = 0 this loop does
        ' not run.
        For count = 0 To ProjectNumber - 1
            Project_Included(count) = "True"
        Next
    End Sub


    ''' <summary>
    ''' Builds the condition text for one project position by joining every non-null idgl4 in that
    ''' position's column with OR. Example: values 101 and 205 in project1_idgl4 with project_id "0"
    ''' give " g.idgl4 = '101'  OR  g.idgl4 = '205' ". The result has no surrounding parentheses and
    ''' no leading WHERE or AND.
    ''' </summary>
    Private Function Get_Filter_Asset_String(ByVal project_id As String) As String
        Dim filter_string As String = ""
        Dim asset_number As Integer
        Dim conditional As String
        Dim counter1 As Integer
        Dim counter2 As Integer
        Dim counter3 As Integer
        Dim counter4 As Integer
        Dim counter5 As Integer
        Dim counter6 As Integer
        Dim counter7 As Integer
        Dim counter8 As Integer
        Dim counter9 As Integer
        Dim counter10 As Integer


        Try

            ' asset_number counts appended terms, so OR goes only between terms and never before
            ' the first.
            conditional = ""
            asset_number = 0

            With dtOtherAssets

                ' An empty table, or an unset dtOtherAssets whose error is caught below, returns
                ' an empty string.
                If .Rows.Count > 0 Then
                    ' Retrieve idgl4
                    Select Case project_id

                        ' project_id is a String tested against Integer cases, so it is converted
                        ' to a number for each comparison. "0" matches here. A non-numeric string
                        ' throws inside the Try, and any number outside 0 to 9 matches no case and
                        ' returns "".
                        Case 0
                            For counter1 = 0 To .Rows.Count - 1
                                ' Rows with DBNull in this column are skipped without counting, so
                                ' they add neither a term nor an OR.
                                If Not IsDBNull(.Rows(counter1)("project1_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If
                                    ' Each value is escaped with MySqlHelper.EscapeString before
                                    ' it is placed inside single quotes, so quotes in the data do
                                    ' not end the literal early.
                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter1)("project1_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        ' Cases 1 to 9 repeat the same loop, with position N reading column
                        ' project(N+1)_idgl4.
                        Case 1
                            For counter2 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter2)("project2_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter2)("project2_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 2
                            For counter3 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter3)("project3_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter3)("project3_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 3
                            For counter4 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter4)("project4_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter4)("project4_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 4
                            For counter5 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter5)("project5_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter5)("project5_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 5
                            For counter6 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter6)("project6_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter6)("project6_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 6
                            For counter7 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter7)("project7_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter7)("project7_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 7
                            For counter8 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter8)("project8_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter8)("project8_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 8
                            For counter9 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter9)("project9_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter9)("project9_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next
                        Case 9
                            For counter10 = 0 To .Rows.Count - 1
                                If Not IsDBNull(.Rows(counter10)("project10_idgl4")) Then
                                    If asset_number > 0 Then
                                        conditional = conditional & " OR "
                                    End If

                                    conditional = conditional & " g.idgl4 = '" & MySqlHelper.EscapeString(CStr(.Rows(counter10)("project10_idgl4"))) & "' "
                                    asset_number += 1
                                End If
                            Next

                    End Select

                    ' Assigned only inside the row-count check, so when there are no rows the
                    ' initial "" is returned.
                    filter_string = conditional
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' An empty return means no terms were built, so callers must handle "" before adding this
        ' text to a WHERE clause.
        Return filter_string
    End Function
End Class
