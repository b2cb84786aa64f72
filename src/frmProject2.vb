''' <summary>
''' Maintains the project table in a grid, along with a set of per-project settings kept through
''' GetVariableValues and SetVariableValues: privacy amounts and accounts, TIN, the system, future
''' and past-period dates, and permission flags. On Load each setting is read, and a missing one is
''' written back with a default before its control is filled; the account combos are filled from gl4
''' before their saved values are applied. On Shown the project and project_var adapters are built
''' and both tables are loaded, and save, delete and repair keep one project_var row per project's
''' idproject. The date pickers and the three permission check boxes save their setting as soon as
''' they change, while the amount, TIN, privacy check and account settings are saved when the form
''' closes.
''' </summary>
Public Class frmProject2
    ''' <summary>
    ''' Adapter, data set and binding source for the project grid; Shown replaces this adapter with
    ''' the one from CreateAdapterCommands_Project, and the binding source drives both DataGridView1
    ''' and BindingNavigator1.
    ''' </summary>
    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource

    ''' <summary>
    ''' Second set for project_var rows; nothing displays it, and it is used to find, add and remove
    ''' the row that shares a project's idproject.
    ''' </summary>
    Private myAdapterProject_Var As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetProject_Var As New DataSet
    Private myBindingSourceProject_Var As New BindingSource

    ''' <summary>
    ''' Private and only read in this form, so it keeps its False initializer here; with it False, a
    ''' non-admin gets a read-only grid and AddNewRecord requires gbAdminStatus.
    ''' </summary>
    Private AddRight As Boolean = False
    ''' <summary>
    ''' Written by each amount box's KeyPress and read by each TextChanged; one flag serves all
    ''' three boxes, so it reflects the caret of whichever box took the last key.
    ''' </summary>
    Private decimal_point As Boolean = False

    ''' <summary>
    ''' Doubles as Cancel while a new row is being entered, since AddNewRecord relabels the button;
    ''' in that mode it drops every row whose idproject is still DBNull, meaning rows not yet saved,
    ''' and re-enables the navigator, otherwise it closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            BindingNavigator1.Enabled = True
            Dim rowIndex1 As Integer
            ' Find returns -1 once no unsaved row is left, which ends the loop; the search is
            ' repeated after each removal because RemoveAt shifts the indexes of later rows.
            rowIndex1 = myBindingSource.Find("idproject", DBNull.Value)
            While (rowIndex1 >= 0)
                myBindingSource.RemoveAt(rowIndex1)
                rowIndex1 = myBindingSource.Find("idproject", DBNull.Value)
            End While
        Else
            ' Closing raises FormClosed, which writes the remaining settings.
            Me.Close()
        End If
    End Sub
    Public Sub New()
        InitializeComponent()
        ' Grid styling is applied after InitializeComponent has created the grid; docking
        ' afterwards makes the grid fill its container.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView1)
        DataGridView1.Dock = DockStyle.Fill
        DataGridView1.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub frmProject2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each failed save shows a message but does not stop the later ones; the text boxes are
        ' saved as displayed, so a formatted amount such as "1,234.00" is stored with its group
        ' separator.
        If Not SetVariableValues("project_privacy_account_check", CheckBoxAccountPrivacy.Checked.ToString) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("project_privacy_account_amount", TextBoxPrivacyAmount.Text.ToString) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("project_privacy_account_amount2", TextBoxPrivacyAmount2.Text.ToString) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("project_privacy_account_amount3", TextBoxPrivacyAmount3.Text.ToString) Then
            MsgBox("Project variable save failed.")
        End If
        If Not SetVariableValues("tin", TextBoxTIN.Text.ToString) Then
            MsgBox("Project variable save failed.")
        End If

        ' A combo's value is saved only when the combo has items and a selection, so an empty
        ' account list leaves the stored account untouched.
        If ComboBoxAccount.Items.Count > 0 Then
            If Not ComboBoxAccount.SelectedValue = Nothing Then
                If Not SetVariableValues("project_privacy_account_1", ComboBoxAccount.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxAccount2.Items.Count > 0 Then
            If Not ComboBoxAccount2.SelectedValue = Nothing Then
                If Not SetVariableValues("project_privacy_account_2", ComboBoxAccount2.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If ComboBoxAccount3.Items.Count > 0 Then
            If Not ComboBoxAccount3.SelectedValue = Nothing Then
                If Not SetVariableValues("project_privacy_account_3", ComboBoxAccount3.SelectedValue.ToString) Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'apply short cut keys
        If e.KeyCode = Keys.Divide Then ToolStripTextBoxSearch.Focus()
        ' Ctrl+S goes through ButtonSave's handler, including its admin check.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then ButtonSave.PerformClick()
    End Sub

    ''' <summary>
    ''' Each setting follows one pattern: in VB a string compared with "= Nothing" is true for both
    ''' Nothing and an empty string, so either counts as missing; a default is then written, and the
    ''' control receives the default only if that write succeeds.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Str As String = Nothing

        Str = GetVariableValues("project_privacy_account_check")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_check", "False") Then
                MsgBox("Project variable save failed.")
            Else
                CheckBoxAccountPrivacy.Checked = False
            End If
        Else
            ' The stored "True" or "False" text is converted implicitly to Boolean for Checked.
            CheckBoxAccountPrivacy.Checked = Str
        End If

        Str = Nothing
        Str = GetVariableValues("project_privacy_account_amount")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_amount", "0") Then
                MsgBox("Project variable save failed.")
            Else
                ' Assigning 0 makes the text "0"; decimal_point is still False at load time, so
                ' the box's TextChanged handler reformats it to "0.00", and stored text is
                ' reformatted the same way.
                TextBoxPrivacyAmount.Text = 0
            End If
        Else
            TextBoxPrivacyAmount.Text = Str
        End If

        Str = Nothing
        Str = GetVariableValues("project_privacy_account_amount2")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_amount2", "0") Then
                MsgBox("Project variable save failed.")
            Else
                TextBoxPrivacyAmount2.Text = 0
            End If
        Else
            TextBoxPrivacyAmount2.Text = Str
        End If

        Str = Nothing
        Str = GetVariableValues("project_privacy_account_amount3")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_amount3", "0") Then
                MsgBox("Project variable save failed.")
            Else
                TextBoxPrivacyAmount3.Text = 0
            End If
        Else
            TextBoxPrivacyAmount3.Text = Str
        End If


        Str = Nothing
        Str = GetVariableValues("tin")
        If Str = Nothing Then
            ' The stored default is "-" while the box itself is left empty, and on close the box's
            ' text is what gets saved.
            If Not SetVariableValues("tin", "-") Then
                MsgBox("Project variable save failed.")
            Else
                TextBoxTIN.Text = ""
            End If
        Else
            TextBoxTIN.Text = Str
        End If


        ' The combos must have their items before the saved account ids are applied below, since
        ' SelectedValue is matched against the idgl4 values loaded here.
        FillData_Accounts()

        Str = Nothing
        Str = GetVariableValues("project_privacy_account_1")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_1", "0") Then
                MsgBox("Project variable save failed.")
            Else
                ' When the default is written, the first listed account is selected instead, and
                ' that choice is saved on close.
                If ComboBoxAccount.Items.Count > 0 Then
                    ComboBoxAccount.SelectedIndex = 0
                End If
            End If
        Else
            ' CUInt requires the stored text to be a non-negative whole number, because it is
            ' matched against idgl4.
            ComboBoxAccount.SelectedValue = CUInt(Str)
        End If

        Str = Nothing
        Str = GetVariableValues("project_privacy_account_2")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_2", "0") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxAccount2.Items.Count > 0 Then
                    ComboBoxAccount2.SelectedIndex = 0
                End If
            End If
        Else
            ComboBoxAccount2.SelectedValue = CUInt(Str)
        End If

        Str = Nothing
        Str = GetVariableValues("project_privacy_account_3")
        If Str = Nothing Then
            If Not SetVariableValues("project_privacy_account_3", "0") Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxAccount3.Items.Count > 0 Then
                    ComboBoxAccount3.SelectedIndex = 0
                End If
            End If
        Else
            ComboBoxAccount3.SelectedValue = CUInt(Str)
        End If

        'make the grid read only if user is not admin
        If Module1.gbAdminStatus = False Then
            ' Admins keep an editable grid; non-admins get a read-only grid unless AddRight is
            ' set.
            If Not AddRight Then 'If user is not given the right to add, prevent data entry
                Me.DataGridView1.ReadOnly = True
            End If
        End If

        'disable add button if user is basic version
        If Module1.gsSubscription_Plan = "B" Then
            ' The "B" subscription plan value disables adding projects.
            ButtonAdd.Enabled = False
        End If

        'For global setting in rule fields
        Str = Nothing
        ' A missing system_date defaults to gsValidDate when gsValidDate equals the fixed date
        ' literal, and to the server date otherwise; future_date and past_period_date below make
        ' the same choice.
        Str = GetVariableValues("system_date")
        If Str = Nothing Then
            If gsValidDate = CDate(FormatDateTime(#8/31/2010#, DateFormat.ShortDate)) Then
                If Not SetVariableValues("system_date", gsValidDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                ' Setting Value also raises DateTimePickerSystemDate_ValueChanged, which writes
                ' system_date again with the same value.
                Me.DateTimePickerSystemDate.Value = gsValidDate
            Else
                If Not SetVariableValues("system_date", GetServerDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerSystemDate.Value = GetServerDate()
            End If
        Else
            ' CDate parses the stored text with the current culture.
            Me.DateTimePickerSystemDate.Value = CDate(Str)
        End If

        Str = Nothing
        Str = GetVariableValues("future_date")
        If Str = Nothing Then
            If gsValidDate = CDate(FormatDateTime(#8/31/2010#, DateFormat.ShortDate)) Then
                If Not SetVariableValues("future_date", gsValidDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerFutureDate.Value = gsValidDate
            Else
                If Not SetVariableValues("future_date", GetServerDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerFutureDate.Value = GetServerDate()
            End If
        Else
            Me.DateTimePickerFutureDate.Value = CDate(Str)
        End If

        Str = Nothing
        Str = GetVariableValues("past_period_date")
        If Str = Nothing Then
            If gsValidDate = CDate(FormatDateTime(#8/31/2010#, DateFormat.ShortDate)) Then
                If Not SetVariableValues("past_period_date", gsValidDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerPastPeriod.Value = gsValidDate
            Else
                If Not SetVariableValues("past_period_date", GetServerDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerPastPeriod.Value = GetServerDate()
            End If
        Else
            Me.DateTimePickerPastPeriod.Value = CDate(Str)
        End If

        Str = GetVariableValues("allow_past_period")
        If Str = Nothing Then
            If Not SetVariableValues("allow_past_period", "False") Then
                MsgBox("Project variable save failed.")
            Else
                Me.CheckBoxAllowPastPeriod.Checked = False
            End If
        Else
            ' CBool converts the stored "True"/"False" text; assigning Checked raises
            ' CheckedChanged when the state differs, and that handler stores the same value back.
            Me.CheckBoxAllowPastPeriod.Checked = CBool(Str)
        End If

        Str = GetVariableValues("allow_future_date")
        If Str = Nothing Then
            If Not SetVariableValues("allow_future_date", "False") Then
                MsgBox("Project variable save failed.")
            Else
                Me.CheckBoxAllowFutureDate.Checked = False
            End If
        Else
            Me.CheckBoxAllowFutureDate.Checked = CBool(Str)
        End If


        Str = GetVariableValues("allow_users_change_date")
        If Str = Nothing Then
            If Not SetVariableValues("allow_users_change_date", "False") Then
                MsgBox("Project variable save failed.")
            Else
                Me.CheckBoxAllowUsers.Checked = False
            End If
        Else
            Me.CheckBoxAllowUsers.Checked = CBool(Str)
        End If

    End Sub

    ''' <summary>
    ''' Runs after the form is visible, and DoEvents lets it paint before the queries start.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim i As Integer
        Try
            Application.DoEvents()
            ' The adapters have to exist before FillData and FillDataProjectVar, which fill
            ' through them.
            myAdapter = CreateAdapterCommands_Project()
            myAdapterProject_Var = CreateAdapterCommands_Project_Var()
            FillData()
            FillDataProjectVar()

            'set cell forward balance date read only if forward lock value is true
            With Me.DataGridView1
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' Locked rows get a read-only name and forward balance date; unlocked rows
                        ' are set writable, so each row's state follows its forward_lock value
                        ' alone.
                        If .Rows(i).Cells("forward_lock").Value = True Then
                            .Rows(i).Cells("forward_balance_date").ReadOnly = True
                            .Rows(i).Cells("project_name").ReadOnly = True
                        Else
                            .Rows(i).Cells("forward_balance_date").ReadOnly = False
                            .Rows(i).Cells("project_name").ReadOnly = False
                        End If
                    Next
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tables.Clear drops the previous table so each Fill starts fresh instead of merging into old
    ''' rows; Tables(0) is then the "table" just filled, and rebinding points grid and navigator at
    ''' it.
    ''' </summary>
    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same reload for project_var, with no grid bound to it.
    ''' </summary>
    Private Sub FillDataProjectVar()
        Try
            myDataSetProject_Var.Tables.Clear()
            myAdapterProject_Var.Fill(myDataSetProject_Var, "table")
            myBindingSourceProject_Var.DataSource = myDataSetProject_Var.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            '--the main project cannot be deleted
            If Me.DataGridView1.CurrentRow.Index = 0 Then
                ' Row 0 is treated as the main project, and this check runs before the admin
                ' check, so it stops every user.
                MsgBox("Not allowed to delete Main Project.", vbInformation, "Delete")
                Exit Sub
            End If

            ' Non-admins leave without a message.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            Dim Answer As Integer = MsgBox("Do you want to DELETE this item?", vbExclamation + vbYesNo + vbDefaultButton2, Text)
            If Answer = vbYes Then

                'for delete of project variable
                Dim sProjectID As String = CStr(Me.DataGridView1.CurrentRow.Cells("idproject").Value)
                Dim rowIndex As Integer
                ' The project row is removed and written first, then its project_var row, so a
                ' project whose delete the database refuses keeps its project_var row.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

                ' Find returns -1 when the project has no project_var row, and in that case only
                ' the project row is deleted.
                rowIndex = myBindingSourceProject_Var.Find("idproject", sProjectID)
                If rowIndex >= 0 Then
                    myBindingSourceProject_Var.RemoveAt(rowIndex)
                    myBindingSourceProject_Var.EndEdit()
                    myAdapterProject_Var.Update(myDataSetProject_Var.Tables(0))
                End If
                MsgBox("Delete successful.", vbInformation, "Delete")

            End If

            '--this will catch error if sql cmd delete has a conflict
        Catch ex As Exception
            ' Errors are classified by matching text in ex.Message; a refused delete reloads the
            ' grid so that the row already removed locally reappears.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Text)
            ElseIf ex.Message Like "*Cannot delete*" Then
                MsgBox("Cannot delete.", vbExclamation, Text)
                FillData()
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub CheckforChanges()
        Try
            ' Validate commits the grid's pending cell edit and EndEdit pushes it into the
            ' DataTable, so HasChanges also sees typing that was not yet committed.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges = True Then
                Dim Answer As Integer = MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                                               vbInformation + vbYesNo, Text)
                If Answer = vbYes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Saved successfully.", vbInformation, Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Function SaveDataTable() As Boolean
        Dim Success As Boolean = False
        Try
            ' Returns True whenever no exception occurred, including when the grid is empty or
            ' nothing changed; any failure shows ErrorMessage(ex) and returns False, and the
            ' cursor is restored in Finally either way.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If Me.DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    Dim Before_Save_Index As Integer
                    myAdapter.Update(myDataSet.Tables(0))
                    ' A row whose idproject is still DBNull after Update is the newly inserted
                    ' project; GetLastID supplies its id, which is written into the grid row, and
                    ' a project_var row with the same id is added and saved. Only the first such
                    ' row found is handled.
                    Before_Save_Index = myBindingSource.Find("idproject", System.DBNull.Value)
                    If Before_Save_Index >= 0 Then

                        'this will make to add idproject in project variable
                        Dim LastAddedID As String = GetLastID()
                        DataGridView1.Rows(Before_Save_Index).Cells("idproject").Value = LastAddedID
                        Dim newRowAdded As DataRow = myDataSetProject_Var.Tables(0).NewRow
                        newRowAdded("idproject") = LastAddedID
                        myDataSetProject_Var.Tables(0).Rows.Add(newRowAdded)
                        myBindingSourceProject_Var.EndEdit()
                        myAdapterProject_Var.Update(myDataSetProject_Var.Tables(0))
                    End If
                End If
            End If
            Success = True

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return Success
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        Try
            ' Only admins can save.
            If Not gbAdminStatus Then
                Exit Sub
            End If

            ' An empty grid skips the save, but the reload and the reset of Cancel mode still run.
            If DataGridView1.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", vbInformation, Text)
                End If
            End If
            ' Reloading replaces the table with database contents, so unsaved rows disappear and
            ' saved ones show their stored values.
            FillData()
            btnClose.Text = "Close"
            BindingNavigator1.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Focus returns to the grid whether or not the save succeeded.
            DataGridView1.Focus()
        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            ' Adding stops once the grid holds 10 rows: with 9 rows the test 9 > 9 fails and a
            ' tenth is added, while with 10 the method exits.
            If DataGridView1.Rows.Count > 9 Then
                Exit Sub
            End If
            ' Either admin status or AddRight permits adding.
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            ' Clearing the filter keeps the new row from being hidden.
            myBindingSource.Filter = ""

            'For grid columns
            Dim row As DataRow
            ' The new row takes the server date for forward_balance_date and date_entered, starts
            ' unlocked, not closed and in initial mode, and records gsUserID; idproject stays
            ' DBNull until saved, which is how btnClose and SaveDataTable recognise it.
            row = myDataSet.Tables(0).NewRow
            row.Item("project_name") = DBNull.Value
            row.Item("forward_balance_date") = GetServerDate()
            row.Item("forward_lock") = False
            row.Item("initial_mode") = True
            row.Item("date_entered") = GetServerDate()
            row.Item("closed") = False
            row.Item("date_closed") = DBNull.Value
            row.Item("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(row)
            ' MoveLast makes the new row current so that the next lines can put the caret in its
            ' project_name cell.
            myBindingSource.MoveLast()

            Me.DataGridView1.Focus()
            DataGridView1.CurrentCell = DataGridView1("project_name", DataGridView1.CurrentRow.Index)
            ' In Cancel mode btnClose discards the unsaved rows, and the disabled navigator keeps
            ' the user on the new row.
            btnClose.Text = "Cancel"
            BindingNavigator1.Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only admins reach the column actions below; each one works on CurrentRow, which the click
    ''' has just set to the clicked row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim Answer As Integer
        Dim Row As DataGridViewRow
        Dim ColName As String
        Try
            If Me.DataGridView1.Rows.Count <= 0 Then Exit Sub

            'admin can close
            If gbAdminStatus = False Then Exit Sub

            ColName = Me.DataGridView1.Columns(e.ColumnIndex).Name

            ' The closed flag toggles both ways; date_closed gets the server date on close and
            ' DBNull on unclose, and both stay in the DataTable until the next save.
            If ColName = "closed" Then

                Row = Me.DataGridView1.CurrentRow
                If Not Row.Cells("closed").Value Then
                    Answer = MsgBox("Do you want to CLOSE this item?", vbInformation + vbYesNo, Text)
                    If Answer = vbYes Then
                        Row.Cells("closed").Value = True
                        Row.Cells("date_closed").Value = GetServerDate()
                        MsgBox("Item was closed.", vbInformation, Text)
                    End If
                Else
                    Answer = MsgBox("Do you want to UNCLOSE this item?", vbInformation + vbYesNo, Text)
                    If Answer = vbYes Then
                        Row.Cells("closed").Value = False
                        Row.Cells("date_closed").Value = DBNull.Value
                        MsgBox("Item was unclosed.", vbInformation, Text)
                    End If
                End If
                Row = Nothing

            ElseIf ColName = "forward_lock" Then

                Row = Me.DataGridView1.CurrentRow
                ' Locking is one-way here, and an already locked row gets no prompt; the lock
                ' makes the name and forward date read-only and is written at once through
                ' SaveDataTable.
                If Not Row.Cells("forward_lock").Value Then
                    Answer = MsgBox("Do you want to LOCK this item?", vbInformation + vbYesNo + vbDefaultButton2, Text)
                    If Answer = vbYes Then
                        Row.Cells("forward_lock").Value = True
                        Row.Cells("forward_balance_date").ReadOnly = True
                        Row.Cells("project_name").ReadOnly = True
                        SaveDataTable()
                        MsgBox("Item was LOCKED.", vbInformation, Text)
                    End If
                End If

                Row = Nothing

            ElseIf ColName = "initial_mode" Then

                Row = Me.DataGridView1.CurrentRow
                ' initial_mode can only be switched off; the global gbInitial_Mode is cleared as
                ' well, and the row is saved immediately.
                If Not Row.Cells("initial_mode").Value Then
                    Exit Sub
                End If
                Answer = MsgBox("Set this project to Normal Mode?", vbInformation + vbYesNo + vbDefaultButton2, Text)
                If Answer = vbYes Then
                    Row.Cells("initial_mode").Value = False
                    gbInitial_Mode = False
                    SaveDataTable()
                    MsgBox("Project set to normal mode.", vbInformation, Text)
                End If
                Row = Nothing

            ElseIf ColName = "forward_balance_date" Then
                Row = Me.DataGridView1.CurrentRow
                If Row.Cells("forward_lock").Value Then
                End If
                Row = Nothing

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Clears the row error set by CellValidating once the edit has been accepted.
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        Dim cell As DataGridViewCell = DataGridView1(e.ColumnIndex, e.RowIndex)

        ' Store the trimmed edited value.
        If cell.IsInEditMode Then
            Dim newValue = Trim(cell.EditedFormattedValue)
            DataGridView1.CurrentCell.Value = CStr(newValue)
        End If
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Validating cell edit values.
        Dim headerText As String = DataGridView1.Columns(e.ColumnIndex).HeaderText
        ' The column is identified by its header text rather than its name; a blank value sets a
        ' row error and cancels, which keeps the user in the cell.
        If headerText.Equals("Project Description") Then
            ' Cell value should be nonempty.
            If String.IsNullOrEmpty(Trim(Trim(e.FormattedValue.ToString()))) Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Item must not be empty"
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The grid reuses its TextBox editing control across cells, so the casing is set on every
        ' show: upper case for project_name and normal for the others, which keeps other columns
        ' from inheriting upper case.
        If TypeOf e.Control Is TextBox Then
            With DataGridView1
                'Select selected data grid cell to convert value to uppercase
                If .CurrentRow.Cells("project_name").Selected Then CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper Else CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Normal
            End With
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' A gsValidDate equal to the default Date value is treated as unregistered, and adding is
        ' refused.
        If gsValidDate = New Date = True Then
            MsgBox("Not registered.", vbInformation, Text)
            Exit Sub
        End If

        AddNewRecord()
    End Sub

    Private Sub ButtonRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRepair.Click
        Try
            Dim Answer As Integer = MsgBox("Do you want to repair this item?", vbExclamation + vbYesNo + vbDefaultButton2, Text)
            If Answer = vbYes Then
                'repair missing project_var.idproject
                Dim str_idproject As String = CStr(Me.DataGridView1.CurrentRow.Cells("idproject").Value)
                Dim rowIndex As Integer
                rowIndex = myBindingSourceProject_Var.Find("idproject", str_idproject)
                If rowIndex < 0 Then 'if idproject is not found
                    Dim newRowAdded As DataRow = myDataSetProject_Var.Tables(0).NewRow
                    newRowAdded("idproject") = str_idproject
                    myDataSetProject_Var.Tables(0).Rows.Add(newRowAdded)
                    myBindingSourceProject_Var.EndEdit()
                    myAdapterProject_Var.Update(myDataSetProject_Var.Tables(0))
                    MsgBox("Repair was successful.", vbInformation)
                Else
                    MsgBox("Nothing to repair.", vbInformation)
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An open help window is found by its Text, which is set to the same string below, so
        ' repeated clicks bring that one window forward instead of opening another.
        For Each Frm As Form In My.Forms.MDIParent1.MdiChildren
            If Frm.Text = "Project File-Help" Then
                Frm.BringToFront()
                Exit Sub
            End If
        Next
        Try
            Dim f As New frmHelp
            ' The page path is built under the application's startup folder.
            f.url_wp = (Application.StartupPath & "\PririBex Reference Guide\lessons\" & "Project_file_Explained.html")
            f.Text = "Project File-Help"
            f.MdiParent = My.Forms.MDIParent1
            f.Show()
            f.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxPrivateAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPrivacyAmount.KeyPress
        Try
            ' Only digits, backspace (8) and '.' (46) pass; any other key is replaced by the null
            ' character.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If

            'convert key to decimal/float value.
            If Asc(e.KeyChar) = 46 Then
                'trap multiple "." characters in field.
                If InStr(TextBoxPrivacyAmount.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ChrW(0)
                End If 'input
                If TextBoxPrivacyAmount.Text.Length > 2 Then
                    TextBoxPrivacyAmount.SelectionStart = TextBoxPrivacyAmount.Text.Length - 2
                    TextBoxPrivacyAmount.SelectionLength = 2
                End If
            End If

            ' InStr gives the 1-based position of '.', or 0 when there is none, while
            ' SelectionStart is 0-based; in "12.00" InStr gives 3, so a caret at 0 to 2 clears
            ' decimal_point and a caret at 3 or later sets it, and text without '.' always sets
            ' it.
            Dim iPosition As Integer = InStr(TextBoxPrivacyAmount.Text, ".", CompareMethod.Text)
            Dim iCursor As Integer = TextBoxPrivacyAmount.SelectionStart
            If iCursor < iPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxPrivacyAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPrivacyAmount.TextChanged
        Try
            ' While the caret is in the whole-number part, the text is reformatted to two decimals
            ' with a leading zero, parentheses for negatives and default grouping, and the caret
            ' is put back just before the '.'; typing 5 at the start of "0.00" gives "50.00" with
            ' the caret at 2. Setting Text raises TextChanged again, which yields the same text.
            If Len(TextBoxPrivacyAmount.Text) > 0 And Not decimal_point Then
                Dim iDecimal As Integer = 2
                TextBoxPrivacyAmount.Text = FormatNumber(CDbl(TextBoxPrivacyAmount.Text), iDecimal, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxPrivacyAmount.SelectionStart = TextBoxPrivacyAmount.Text.Length - (iDecimal + 1)
                TextBoxPrivacyAmount.SelectionLength = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxPrivateAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxPrivacyAmount.Validating
        ' Cancelling on empty text keeps focus in the box until something is entered.
        If TextBoxPrivacyAmount.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each combo gets its own DataSet filled by the same command; combos bound to one table would
    ''' share a single current position, so separate tables let the three accounts be chosen
    ''' independently.
    ''' </summary>
    Private Sub FillData_Accounts()
        Dim myConn As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim myData2 As New DataSet
        Dim myAdapter2 As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim myData3 As New DataSet
        Dim myAdapter3 As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            myConn.Connection = Module1.myConn
            myData.Tables.Clear()

            ' Lists only rows of the current ProjectID flagged subsidiary='1' and account='1',
            ' showing short_name unless it is empty or NULL.
            myConn.CommandText = "SELECT idgl4, gl4_code, IF(IFNULL(short_name,'')='',gl4_name,short_name) as gl_name " & _
                "FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' ORDER BY gl4_name"
            ' The parameter is added once, and the same command serves all three fills.
            myConn.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myConn
            myAdapter.Fill(myData, "account")

            myData2.Tables.Clear()
            myAdapter2.SelectCommand = myConn
            myAdapter2.Fill(myData2, "account")

            myData3.Tables.Clear()
            myAdapter3.SelectCommand = myConn
            myAdapter3.Fill(myData3, "account")

            ComboBoxAccount.DataSource = myData.Tables(0)
            ComboBoxAccount.DisplayMember = "gl_name"
            ComboBoxAccount.ValueMember = "idgl4"

            ComboBoxAccount2.DataSource = myData2.Tables(0)
            ComboBoxAccount2.DisplayMember = "gl_name"
            ComboBoxAccount2.ValueMember = "idgl4"

            ComboBoxAccount3.DataSource = myData3.Tables(0)
            ComboBoxAccount3.DisplayMember = "gl_name"
            ComboBoxAccount3.ValueMember = "idgl4"


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myConn.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Refills ComboBoxAccount2 alone with the same account query and ProjectID parameter.
    ''' </summary>
    Private Sub FillData_Accounts2()
        Dim myConn As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            myConn.Connection = Module1.myConn
            myData.Tables.Clear()
            myConn.CommandText = "SELECT idgl4, gl4_code, IF(IFNULL(short_name,'')='',gl4_name,short_name) as gl_name " & _
                "FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' ORDER BY gl4_name"
            myConn.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myConn
            myAdapter.Fill(myData, "account")
            ComboBoxAccount2.DataSource = myData.Tables(0)
            ComboBoxAccount2.DisplayMember = "gl_name"
            ComboBoxAccount2.ValueMember = "idgl4"

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myConn.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Refills ComboBoxAccount3 alone with the same account query and ProjectID parameter.
    ''' </summary>
    Private Sub FillData_Accounts3()
        Dim myConn As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        Try
            myConn.Connection = Module1.myConn
            myData.Tables.Clear()
            myConn.CommandText = "SELECT idgl4, gl4_code, IF(IFNULL(short_name,'')='',gl4_name,short_name) as gl_name " & _
                "FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' ORDER BY gl4_name"
            myConn.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myConn
            myAdapter.Fill(myData, "account")
            ComboBoxAccount3.DataSource = myData.Tables(0)
            ComboBoxAccount3.DisplayMember = "gl_name"
            ComboBoxAccount3.ValueMember = "idgl4"

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myConn.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same key filtering as the first amount box, applied to the second one, and it writes the
    ''' same shared decimal_point flag.
    ''' </summary>
    Private Sub TextBoxPrivacyAmount2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPrivacyAmount2.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If

            'convert key to decimal/float value.
            If Asc(e.KeyChar) = 46 Then
                'trap multiple "." characters in field.
                If InStr(TextBoxPrivacyAmount2.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ChrW(0)
                End If 'input
                If TextBoxPrivacyAmount2.Text.Length > 2 Then
                    TextBoxPrivacyAmount2.SelectionStart = TextBoxPrivacyAmount2.Text.Length - 2
                    TextBoxPrivacyAmount2.SelectionLength = 2
                End If
            End If

            Dim iPosition As Integer = InStr(TextBoxPrivacyAmount2.Text, ".", CompareMethod.Text)
            Dim iCursor As Integer = TextBoxPrivacyAmount2.SelectionStart
            If iCursor < iPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same two-decimal reformatting as the first amount box, driven by the shared decimal_point
    ''' flag.
    ''' </summary>
    Private Sub TextBoxPrivacyAmount2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPrivacyAmount2.TextChanged
        Try
            If Len(TextBoxPrivacyAmount2.Text) > 0 And Not decimal_point Then
                Dim iDecimal As Integer = 2
                TextBoxPrivacyAmount2.Text = FormatNumber(CDbl(TextBoxPrivacyAmount2.Text), iDecimal, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxPrivacyAmount2.SelectionStart = TextBoxPrivacyAmount2.Text.Length - (iDecimal + 1)
                TextBoxPrivacyAmount2.SelectionLength = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxPrivacyAmount2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxPrivacyAmount2.Validating
        If TextBoxPrivacyAmount2.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same key filtering for the third amount box, again writing the shared decimal_point flag.
    ''' </summary>
    Private Sub TextBoxPrivacyAmount3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPrivacyAmount3.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If

            'convert key to decimal/float value.
            If Asc(e.KeyChar) = 46 Then
                'trap multiple "." characters in field.
                If InStr(TextBoxPrivacyAmount3.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ChrW(0)
                End If 'input
                If TextBoxPrivacyAmount3.Text.Length > 2 Then
                    TextBoxPrivacyAmount3.SelectionStart = TextBoxPrivacyAmount3.Text.Length - 2
                    TextBoxPrivacyAmount3.SelectionLength = 2
                End If
            End If

            Dim iPosition As Integer = InStr(TextBoxPrivacyAmount3.Text, ".", CompareMethod.Text)
            Dim iCursor As Integer = TextBoxPrivacyAmount3.SelectionStart
            If iCursor < iPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same two-decimal reformatting for the third amount box.
    ''' </summary>
    Private Sub TextBoxPrivacyAmount3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPrivacyAmount3.TextChanged
        Try
            If Len(TextBoxPrivacyAmount3.Text) > 0 And Not decimal_point Then
                Dim iDecimal As Integer = 2
                TextBoxPrivacyAmount3.Text = FormatNumber(CDbl(TextBoxPrivacyAmount3.Text), iDecimal, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxPrivacyAmount3.SelectionStart = TextBoxPrivacyAmount3.Text.Length - (iDecimal + 1)
                TextBoxPrivacyAmount3.SelectionLength = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try
    End Sub

    Private Sub TextBoxPrivacyAmount3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxPrivacyAmount3.Validating
        If TextBoxPrivacyAmount3.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DateTimePickerSystemDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerSystemDate.ValueChanged
        ' Every change is stored at once, including changes made by Load, the validation handlers
        ' and the date buttons.
        If Not SetVariableValues("system_date", DateTimePickerSystemDate.Value) Then
            MsgBox("Saving variable save failed.")
        End If
    End Sub

    ''' <summary>
    ''' Three checks run in order, with the time parts removed through ShortDate formatting; in
    ''' each, Cancel corrects the picker and leaves, while Retry sets e.Cancel to keep focus on the
    ''' picker and lets the later checks run too.
    ''' </summary>
    Private Sub DateTimePickerFutureDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerFutureDate.Validating
        Dim future_date As Date = FormatDateTime(Me.DateTimePickerFutureDate.Value, DateFormat.ShortDate)
        Dim system_date As Date = FormatDateTime(Me.DateTimePickerSystemDate.Value, DateFormat.ShortDate)
        ' Whole days between the two dates: with a system date on day 10 and a future date on day
        ' 17 this gives 7, which breaks the 5-day limit, and Cancel moves the picker to day 15.
        Dim days_diff As Integer = CInt((future_date - system_date).TotalDays)
        ' The future date has to be at least one day after the system date, and Cancel moves it to
        ' the next day.
        If future_date <= system_date Then
            If MsgBox("Future Date must not be less than or equal System Date (" & system_date & ")", vbRetryCancel, "Future Date") = MsgBoxResult.Cancel Then
                Me.DateTimePickerFutureDate.Value = system_date.AddDays(1)
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If
        If days_diff > 5 Then
            If MsgBox("Future Date must not exceed 5 days from System Date (" & system_date & ")", vbRetryCancel, "Future Date") = MsgBoxResult.Cancel Then
                Me.DateTimePickerFutureDate.Value = system_date.AddDays(5)
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If

        'do not allow date selected exceeds valid date
        If FormatDateTime(Me.DateTimePickerFutureDate.Value, DateFormat.ShortDate) > gsValidDate Then
            If MsgBox("Future Date must not exceed Valid Date (" & gsValidDate & ")", vbRetryCancel, "Future Date") = MsgBoxResult.Cancel Then
                If Not SetVariableValues("future_date", gsValidDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerFutureDate.Value = gsValidDate
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub DateTimePickerFutureDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerFutureDate.ValueChanged
        ' Stored on every change, including the corrections made by the validation handler.
        If Not SetVariableValues("future_date", DateTimePickerFutureDate.Value) Then
            MsgBox("Saving variable save failed.")
        End If
    End Sub

    Private Sub CheckBoxAllowPastPeriod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAllowPastPeriod.CheckedChanged
        ' The check state is stored as "True" or "False" text, the same form that Load converts
        ' with CBool.
        If Not SetVariableValues("allow_past_period", CheckBoxAllowPastPeriod.Checked.ToString) Then
            MsgBox("Project variable save failed.")
        End If
    End Sub

    Private Sub CheckBoxAllowFutureDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAllowFutureDate.CheckedChanged
        If Not SetVariableValues("allow_future_date", CheckBoxAllowFutureDate.Checked.ToString) Then
            MsgBox("Project variable save failed.")
        End If
    End Sub

    ''' <summary>
    ''' The past period date has to be no later than gsValidDate, earlier than the system date and
    ''' no earlier than GetForwardDate; each broken rule offers Cancel to correct the picker or
    ''' Retry to stay on it.
    ''' </summary>
    Private Sub DateTimePickerPastPeriod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerPastPeriod.Validating
        Dim past_date As Date = FormatDateTime(Me.DateTimePickerPastPeriod.Value, DateFormat.ShortDate)
        Dim system_date As Date = FormatDateTime(Me.DateTimePickerSystemDate.Value, DateFormat.ShortDate)
        Dim forward_date As Date = FormatDateTime(GetForwardDate(), DateFormat.ShortDate)

        If past_date > gsValidDate Then
            If MsgBox("PAST DATE must NOT EXCEED the Valid Date (" & gsValidDate & ")", vbRetryCancel, "Past Period Date") = MsgBoxResult.Cancel Then
                If Not SetVariableValues("past_period_date", gsValidDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerPastPeriod.Value = gsValidDate
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If

        If past_date >= system_date Then
            If MsgBox("PAST DATE must NOT EXCEED the System Date (" & system_date & ")", vbRetryCancel, "Past Period Date") = MsgBoxResult.Cancel Then
                If Not SetVariableValues("past_period_date", system_date) Then
                    MsgBox("Saving variable save failed.")
                End If
                ' Cancel sets the picker to the day before the system date, and the picker's
                ' ValueChanged stores that value.
                Me.DateTimePickerPastPeriod.Value = system_date.AddDays(-1)
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If

        If past_date < forward_date Then
            If MsgBox("PAST DATE must NOT BE LESS the Forward Date (" & forward_date & ")", vbRetryCancel, "Past Period Date") = MsgBoxResult.Cancel Then
                If Not SetVariableValues("past_period_date", system_date) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerPastPeriod.Value = system_date.AddDays(-1)
                Exit Sub
            Else
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub DateTimePickerPastPeriod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePickerPastPeriod.ValueChanged
        If Not SetVariableValues("past_period_date", DateTimePickerPastPeriod.Value) Then
            MsgBox("Saving variable save failed.")
        End If
    End Sub

    Private Sub CheckBoxAllowUsers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxAllowUsers.CheckedChanged
        If Not SetVariableValues("allow_users_change_date", CheckBoxAllowUsers.Checked.ToString) Then
            MsgBox("Saving variable save failed.")
        End If
    End Sub

    ''' <summary>
    ''' Moves the system date one day past the picker's value: past gsValidDate it is clamped to
    ''' gsValidDate, past the server date only a message is shown and nothing changes, and otherwise
    ''' a second confirmation applies it. With the picker on day 9, the server on day 10 and a valid
    ''' date of day 30, day 10 can be set.
    ''' </summary>
    Private Sub ButtonSetSystemDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetSystemDate.Click
        If MsgBox("This will advance one(1) day from the CURRENT DATE.", vbOKCancel, "System Date") = MsgBoxResult.Ok Then
            ' Formatting as ShortDate and converting back drops the time part, so the comparisons
            ' are by whole day.
            Dim new_date As Date = FormatDateTime(Me.DateTimePickerSystemDate.Value.AddDays(1), DateFormat.ShortDate)
            Dim actual_date As Date = FormatDateTime(GetServerDate(), DateFormat.ShortDate)
            If new_date > gsValidDate Then
                MsgBox("System Date must not exceed Valid Date", vbExclamation, "System Date")
                If Not SetVariableValues("system_date", gsValidDate) Then
                    MsgBox("Saving variable save failed.")
                End If
                Me.DateTimePickerSystemDate.Value = gsValidDate
            ElseIf new_date > actual_date Then
                MsgBox("System Date was set.", vbExclamation, "System Date")
            Else
                If MsgBox("System Date = " & FormatDateTime(new_date, DateFormat.LongDate) & ".", vbOKCancel, "System Date") = MsgBoxResult.Ok Then
                    If Not SetVariableValues("system_date", new_date) Then
                        MsgBox("Saving variable save failed.")
                    End If
                    Me.DateTimePickerSystemDate.Value = new_date
                End If
            End If
        End If
    End Sub

    Private Sub ButtonSetToCurrentDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetToCurrentDate.Click
        ' The server date is clamped to gsValidDate, and the picker's ValueChanged handler does
        ' the saving.
        If MsgBox("Set the SYSTEM DATE to CURRENT DATE. Continue?", vbOKCancel, "System Date") = MsgBoxResult.Ok Then
            Dim new_date As Date = FormatDateTime(GetServerDate(), DateFormat.ShortDate)
            If new_date > gsValidDate Then
                Me.DateTimePickerSystemDate.Value = gsValidDate
            Else
                Me.DateTimePickerSystemDate.Value = FormatDateTime(GetServerDate(), DateFormat.ShortDate)
            End If

        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the fixed presentation link in the default browser through the shell.
        System.Diagnostics.Process.Start("https://docs.google.com/presentation/d/e/PRESENTATION_ID/pub?start=false&loop=false&delayms=3000")
    End Sub
End Class
