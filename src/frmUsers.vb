' Maintains application users in the MySQL table users and their per-project rights in
' user_access. Each table has its own adapter, dataset and binding source. The upper grid lists
' users, and the lower grid is refilled for the current user and ProjectID whenever the user
' selection changes. Adding a user appends a placeholder row and locks the side panels. Once the
' required cells are filled, CellEndEdit creates the server login through GrantUser, and
' SaveDataTable inserts the row and writes its new id back. The adapter commands must be built in
' Shown before any Fill or Update runs.
Imports MySql.Data.MySqlClient

Public Class frmUsers
    ' Variables utilizadas
    Dim myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Adapter, dataset and binding source for the users grid. They are filled by ShowSelectedRows,
    ''' saved by SaveDataTable, and also saved directly by the close, block and delete actions.
    ''' </summary>
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    ''' <summary>
    ''' Second set for the access grid. Its select command is parameterised by user and project, so
    ''' it only holds rows for one user at a time.
    ''' </summary>
    Dim myAdapterAccess As New MySqlDataAdapter
    Dim myDataSetAccess As New DataSet
    Dim myBindingSourceAccess As New BindingSource

    ''' <summary>
    ''' One dialog instance is kept for the life of the form, so every collector assignment reuses
    ''' it and reads its return properties after ShowDialog.
    ''' </summary>
    Dim fSelectCollector As New frmSelectCollector

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' The button reads "Cancel" only while AddNewUser has locked the panels. Refilling the
        ' users table drops the unsaved placeholder row, because ShowSelectedRows clears the
        ' tables first.
        If btnClose.Text = "Cancel" Then
            TableLayoutPanelUser.Enabled = True
            TableLayoutPanelUserAccess.Enabled = True
            btnClose.Text = "Close"
            btnShowList.Enabled = True
            ShowSelectedRows()
        Else
            Me.Close()
        End If

    End Sub

    Private Sub ShowSelectedRows()

        Try
            ' Clearing first makes Fill build a fresh users table, so Tables(0) is always the
            ' newly loaded one rather than rows merged into the old table.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "users")

            myBindingSource.DataSource = myDataSet.Tables(0)

            dgvUsers.DataSource = myBindingSource

            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception

            ' The select lists u.password, so a failure whose message mentions password is taken
            ' to mean the database needs updating, and the form closes instead of working on a
            ' partial table.
            If ex.Message Like "*password*" Then
                MsgBox("Please update your database. " & vbNewLine & "Go to Tools, Database Update, Version 4.0.1.9" & vbNewLine & "This form will be closed.", MsgBoxStyle.Information, Me.Text)
                Me.Close()
            Else

                MsgBox(ex.Message)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to btnShowList and just reloads the users list.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowList.Click

        ShowSelectedRows()

    End Sub

    ''' <summary>
    ''' Saving is skipped when the grid has no rows. The Finally block unlocks the panels whether or
    ''' not SaveDataTable succeeded, matching what SaveDataTable itself does.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            If dgvUsers.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If

            End If


        Catch ex As Exception

            MsgBox(ex.Message)

        Finally
            TableLayoutPanelUser.Enabled = True
            TableLayoutPanelUserAccess.Enabled = True
            btnClose.Text = "Close"
            btnShowList.Enabled = True

            dgvUsers.Focus()

        End Try


    End Sub
    '*********************************************************************
    '           Create Adapter For dgv Users
    '*********************************************************************

    Private Sub CreateAdapterCommands()


        ' The select joins collector only to show collector_name, which is never written back.
        ' Rows whose login is admin are left out, so that account can't be edited, closed or
        ' deleted here. The newest users come first.
        myAdapter.SelectCommand = New MySqlCommand("SELECT u.idusers, u.admin, u.closed, u.user_name, u.user_login, u.employee_id, u.initial, u.position, u.blocked," & _
                                                   "u.last_update, u.date_created, u.date_closed, u.date_reset, u.date_blocked, u.user_image, u.filesize, u.idcollector ," & _
                                                   "u.iddepartment, u.password, concat(c.firstname,' ',c.surname) as collector_name, collector_change " & _
                                                   "FROM users u LEFT JOIN collector c ON u.idcollector=c.idcollector " & _
                                                   "WHERE user_login <> 'admin' ORDER BY u.date_created desc", myConn)

        ' The update writes every editable column of the row, keyed on idusers. The adapter maps
        ' each parameter to the DataTable column named in its fourth argument.
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE users SET user_name=@user_name, user_login=@user_login, iddepartment=@iddepartment, closed=@closed, admin=@admin, blocked=@blocked, " & _
                                                   "employee_id=@employee_id, initial=@initial, position=@position, date_created=@date_created, date_closed=@date_closed, date_reset=@date_reset, " & _
                                                   "date_blocked=@date_blocked, user_image=@user_image, filesize=@filesize, idcollector=@idcollector, password=@password, collector_change=@collector_change " & _
                                                   "WHERE idusers=@idusers", myConn)

        myAdapter.UpdateCommand.Parameters.Add("@user_name", MySqlDbType.VarChar, 50, "user_name")
        myAdapter.UpdateCommand.Parameters.Add("@user_login", MySqlDbType.VarChar, 10, "user_login")
        myAdapter.UpdateCommand.Parameters.Add("@iddepartment", MySqlDbType.Int16, 2, "iddepartment")
        myAdapter.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myAdapter.UpdateCommand.Parameters.Add("@admin", MySqlDbType.Bit, 1, "admin")
        myAdapter.UpdateCommand.Parameters.Add("@blocked", MySqlDbType.Bit, 1, "blocked")
        myAdapter.UpdateCommand.Parameters.Add("@employee_id", MySqlDbType.VarChar, 10, "employee_id")
        myAdapter.UpdateCommand.Parameters.Add("@initial", MySqlDbType.VarChar, 3, "initial")
        myAdapter.UpdateCommand.Parameters.Add("@position", MySqlDbType.VarChar, 25, "position")
        myAdapter.UpdateCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        myAdapter.UpdateCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 10, "date_closed")
        myAdapter.UpdateCommand.Parameters.Add("@date_reset", MySqlDbType.DateTime, 10, "date_reset")
        myAdapter.UpdateCommand.Parameters.Add("@date_blocked", MySqlDbType.DateTime, 10, "date_blocked")
        myAdapter.UpdateCommand.Parameters.Add("@user_image", MySqlDbType.Blob, 10, "user_image")
        myAdapter.UpdateCommand.Parameters.Add("@filesize", MySqlDbType.Int16, 10, "filesize")
        myAdapter.UpdateCommand.Parameters.Add("@idcollector", MySqlDbType.Int16, 10, "idcollector")
        myAdapter.UpdateCommand.Parameters.Add("@password", MySqlDbType.VarChar, 45, "password")
        myAdapter.UpdateCommand.Parameters.Add("@collector_change", MySqlDbType.Bit, 1, "collector_change")
        myAdapter.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

        '*********************************************************************
        '           Create Command For Insert - Table Users
        '*********************************************************************
        myAdapter.InsertCommand = New MySqlCommand("INSERT INTO users SET user_name=@user_name, user_login=@user_login, iddepartment=@iddepartment, closed=@closed, admin=@admin, blocked=@blocked, employee_id=@employee_id, " & _
        "initial=@initial, position=@position, date_created=@date_created, date_closed=@date_closed, date_reset=@date_reset, " & _
        "date_blocked=@date_blocked, user_image=@user_image, filesize=@filesize, password=@password, collector_change=@collector_change, idcollector=@idcollector", myConn)

        ' The insert sets no idusers, so the id is left to the server. SaveDataTable fetches it
        ' afterwards and stores it in the row.
        myAdapter.InsertCommand.Parameters.Add("@user_name", MySqlDbType.VarChar, 50, "user_name")
        myAdapter.InsertCommand.Parameters.Add("@user_login", MySqlDbType.VarChar, 10, "user_login")
        myAdapter.InsertCommand.Parameters.Add("@iddepartment", MySqlDbType.Int16, 2, "iddepartment")
        myAdapter.InsertCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        myAdapter.InsertCommand.Parameters.Add("@admin", MySqlDbType.Bit, 1, "admin")
        myAdapter.InsertCommand.Parameters.Add("@blocked", MySqlDbType.Bit, 1, "blocked")
        myAdapter.InsertCommand.Parameters.Add("@employee_id", MySqlDbType.VarChar, 10, "employee_id")
        myAdapter.InsertCommand.Parameters.Add("@initial", MySqlDbType.VarChar, 3, "initial")
        myAdapter.InsertCommand.Parameters.Add("@position", MySqlDbType.VarChar, 25, "position")
        myAdapter.InsertCommand.Parameters.Add("@date_created", MySqlDbType.DateTime, 10, "date_created")
        myAdapter.InsertCommand.Parameters.Add("@date_closed", MySqlDbType.DateTime, 10, "date_closed")
        myAdapter.InsertCommand.Parameters.Add("@date_reset", MySqlDbType.DateTime, 10, "date_reset")
        myAdapter.InsertCommand.Parameters.Add("@date_blocked", MySqlDbType.DateTime, 10, "date_blocked")
        myAdapter.InsertCommand.Parameters.Add("@user_image", MySqlDbType.Blob, 10, "user_image")
        myAdapter.InsertCommand.Parameters.Add("@filesize", MySqlDbType.Int16, 10, "filesize")
        myAdapter.InsertCommand.Parameters.Add("@idcollector", MySqlDbType.Int16, 10, "idcollector")
        myAdapter.InsertCommand.Parameters.Add("@password", MySqlDbType.VarChar, 45, "password")
        myAdapter.InsertCommand.Parameters.Add("@collector_change", MySqlDbType.Bit, 1, "collector_change")

        '*********************************************************************
        '           Create Command For DELETE - Table Users
        '*********************************************************************
        myAdapter.DeleteCommand = New MySqlCommand("DELETE FROM users WHERE idusers=@idusers", myConn)
        ' The delete is keyed on idusers only, and this command is used by btnDelete after the
        ' server login has been dropped.
        myAdapter.DeleteCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")

    End Sub

    ''' <summary>
    ''' Runs on every close path, including the Close button, so pending edits get one last chance
    ''' to be saved.
    ''' </summary>
    Private Sub frmUsers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: the keypad divide key jumps to the search box, Ctrl+Down adds a user,
    ''' and Ctrl+S triggers the Save button.
    ''' </summary>
    Private Sub frmUsers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewUser()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
    End Sub

    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LabelTitle.Text = LabelTitle.Text & "   PROJECT: " & gsProjectName
    End Sub

    ''' <summary>
    ''' Order matters here. Both adapters need their commands before ShowSelectedRows binds the
    ''' grid, because binding raises SelectionChanged, which fills the access grid through
    ''' myAdapterAccess.SelectCommand.
    ''' </summary>
    Private Sub frmUsers_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        CreateAdapterCommands()

        CreateAdapterCommandsUserAccess()

        ShowSelectedRows()

        ShowSelectRowsAccessList()

        dgvUsers.Focus()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewUser()
    End Sub

    ''' <summary>
    ''' The MySQL account is dropped before the users row is deleted. If the row delete then fails
    ''' on a "Cannot delete or update" error, the list is reloaded so the removed row reappears.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If dgvUsers.Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", vbYesNo + vbCritical + vbDefaultButton2, Me.Text) = vbYes Then
                ' Drop User
                Dim myCommand As New MySqlCommand
                myCommand.Connection = myConn
                ' The login from the current row is escaped and quoted into the DROP USER
                ' statement for any host ('%'), because account names can't be passed as
                ' parameters.
                myCommand.CommandText = "DROP USER '" & MySqlHelper.EscapeString(Convert.ToString(dgvUsers.CurrentRow.Cells("user_login").Value)) & "'@'%'"
                myCommand.ExecuteNonQuery()

                ' RemoveCurrent marks the row as deleted, and Update then sends the DeleteCommand
                ' for it.
                myBindingSource.RemoveCurrent()
                'Save Changes - Deleting current row
                myBindingSource.EndEdit()
                'Update Data Source
                myAdapter.Update(myDataSet.Tables(0))
            End If


        Catch ex As Exception
            ' Errors are matched on substrings of the server message, with VB's Like and *
            ' wildcards, to choose a shorter text for the user.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Cannot delete or update*" Then
                MsgBox("Cannot delete. Try again.", MsgBoxStyle.Exclamation, Me.Text)
                ShowSelectedRows()
            Else
                MsgBox(ex.Message)
            End If

        End Try

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvUsers)
        Set_DataGridview_Properties5(dgvUserAccess)

    End Sub

#Region "User Access Administracion"
    ''' <summary>
    ''' The access adapter works on user_access rows identified by the three keys idproject,
    ''' idaccess and idusers. Only add_right can be changed by an update, and the joined access name
    ''' is display only.
    ''' </summary>
    Private Sub CreateAdapterCommandsUserAccess()


        myAdapterAccess.SelectCommand = New MySqlCommand("SELECT a.access, u.add_right, u.idproject, u.idaccess, u.idusers " & _
                                                         "FROM user_access u LEFT JOIN access a ON u.idaccess=a.idaccess " & _
                                                         "WHERE idusers=@idusers and idproject=@idproject ", myConn)
        ' These two select parameters carry no useful source column. Their values are set by hand
        ' before each Fill, in ShowSelectedRowsUserAccess and AddNewUser.
        myAdapterAccess.SelectCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        myAdapterAccess.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        myAdapterAccess.InsertCommand = New MySqlCommand("INSERT INTO user_access SET idproject=@idproject, idaccess=@idaccess ,idusers=@idusers,add_right=@add_right", myConn)
        myAdapterAccess.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapterAccess.InsertCommand.Parameters.Add("@idaccess", MySqlDbType.Int16, 2, "idaccess")
        myAdapterAccess.InsertCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        myAdapterAccess.InsertCommand.Parameters.Add("@add_right", MySqlDbType.Bit, 1, "add_right")

        myAdapterAccess.UpdateCommand = New MySqlCommand("UPDATE user_access SET add_right=@add_right WHERE idproject=@idproject and idaccess=@idaccess and idusers=@idusers", myConn)
        myAdapterAccess.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapterAccess.UpdateCommand.Parameters.Add("@idaccess", MySqlDbType.Int16, 2, "idaccess")
        myAdapterAccess.UpdateCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
        myAdapterAccess.UpdateCommand.Parameters.Add("@add_right", MySqlDbType.Bit, 1, "add_right")

        myAdapterAccess.DeleteCommand = New MySqlCommand("DELETE FROM user_access WHERE idproject=@idproject and idaccess=@idaccess and idusers=@idusers", myConn)
        myAdapterAccess.DeleteCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapterAccess.DeleteCommand.Parameters.Add("@idaccess", MySqlDbType.Int16, 2, "idaccess")
        myAdapterAccess.DeleteCommand.Parameters.Add("@idusers", MySqlDbType.Int16, 2, "idusers")
    End Sub

    ''' <summary>
    ''' Loads the access rows for the user in the current users row and for the global ProjectID,
    ''' then rebinds the access grid and its navigator to the new table.
    ''' </summary>
    Private Sub ShowSelectedRowsUserAccess()
        Try
            myDataSetAccess.Tables.Clear()

            ' CInt fails on a DBNull id, which is why SelectionChanged returns early for the
            ' unsaved placeholder row.
            myAdapterAccess.SelectCommand.Parameters("@idusers").Value = CInt(dgvUsers.CurrentRow.Cells("idusers").Value)
            myAdapterAccess.SelectCommand.Parameters("@idproject").Value = ProjectID

            myAdapterAccess.Fill(myDataSetAccess, "user_access")

            myBindingSourceAccess.DataSource = myDataSetAccess.Tables(0)

            dgvUserAccess.DataSource = myBindingSourceAccess

            BindingNavigator2.BindingSource = myBindingSourceAccess

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Any row that already has an idusers is read-only in the grid. Only the new placeholder row
    ''' can be typed into; existing users change through the click, reset and collector actions.
    ''' </summary>
    Private Sub dgvUsers_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvUsers.CellBeginEdit
        If Not IsDBNull(dgvUsers.CurrentRow.Cells("idusers").Value) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after each cell edit. It only acts once the edited row is the last row, still has no
    ''' id, and has all five required cells filled. Until then it returns and waits for the next
    ''' edit.
    ''' </summary>
    Private Sub dgvUsers_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUsers.CellEndEdit

        Try
            With dgvUsers
                ' If user name empty delete whitespaces
                If .CurrentRow.Cells("user_name").Selected Then
                    ' Blank or whitespace-only names are stored as DBNull, so the required-field
                    ' check below treats them as missing.
                    Dim UserName As String = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))
                    If UserName = "" Then
                        .CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
                    Else
                        .CurrentRow.Cells(e.ColumnIndex).Value = UserName
                    End If

                End If

                Dim LastRow As Integer = .Rows.Count - 1 ' what .NET's GetLastRow(None) gives; Mono's gives -1
                ' Ultima fila con datos vacios. Se trata de agregar un nuevo usuario
                If .CurrentRow.Index = LastRow AndAlso IsDBNull(.CurrentRow.Cells("idusers").Value) Then

                    ' Verifica si los datos requeridos son ingresados
                    If IsDBNull(.CurrentRow.Cells("user_name").Value) Or _
                    IsDBNull(.CurrentRow.Cells("user_login").Value) Or _
                    IsDBNull(.CurrentRow.Cells("employee_id").Value) Or _
                    IsDBNull(.CurrentRow.Cells("initial").Value) Or _
                    IsDBNull(.CurrentRow.Cells("position").Value) Then
                        Exit Sub
                    End If

                    ' bGrant is passed to GrantUser, declared as False here, and not read again in
                    ' this method.
                    Dim bGrant As Boolean = False

                    ' Setting up the User as Supervisor
                    If MsgBox("Set the user as an SUPERVISOR?", vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then
                        ' The supervisor answer is written into the admin cell before it is read
                        ' back into bSupervisor, so GrantUser and the saved row agree.
                        dgvUsers.CurrentRow.Cells("admin").Value = True
                    End If
                    Dim sUserLogin As String = CStr(.CurrentRow.Cells("user_login").Value)
                    Dim bSupervisor As Boolean = CBool(.CurrentRow.Cells("admin").Value)
                    ' Crear el Usuario en mysql
                    If GrantUser(sUserLogin, bSupervisor, bGrant) Then

                        ' The creation date is stamped only after the server login exists. A
                        ' failed grant therefore leaves the row unsaved, with no date.
                        dgvUsers.CurrentRow.Cells("date_created").Value = GetServerDate()

                        'Save pictures, columns and rows into database
                        If SaveDataTable() = False Then
                            MsgBox("Save not successful. Please try again.", vbInformation, Me.Text)
                            Exit Sub
                        End If
                    Else
                        MsgBox("Granting user login failed. Please try again.", vbInformation, Me.Text)
                        Exit Sub

                    End If

                End If

            End With

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Reacts to single clicks on the closed1 and blocked cells of saved users. Each change is
    ''' confirmed and then written to the database at once, instead of waiting for Save.
    ''' </summary>
    Private Sub dgvUsers_Click(sender As Object, e As EventArgs) Handles dgvUsers.Click
        Try
            If myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub
            With dgvUsers
                Dim LastRow As Integer = .Rows.Count - 1 ' what .NET's GetLastRow(None) gives; Mono's gives -1
                ' Ultima fila con datos vacios. Se trata de agregar un nuevo usuario
                If .CurrentRow.Index = LastRow AndAlso IsDBNull(.CurrentRow.Cells("idusers").Value) Then
                    Exit Sub
                End If
            End With

            With dgvUsers.CurrentRow
                'Closing User
                If .Cells("closed1").Selected Then
                    ' Closing is one-way: an already closed user returns at once, and nothing here
                    ' sets closed1 back to False.
                    If CBool(.Cells("closed1").Value) Then Exit Sub
                    If MsgBox("Do you want to CLOSE this user?" & vbNewLine _
                          & "WARNING! User will have no more access permanently." & vbNewLine _
                          & "Continue?", vbYesNo + vbCritical + vbDefaultButton2, Me.Text) = vbYes Then
                        .Cells("closed1").Value = True
                        .Cells("date_closed").Value = GetServerDate()
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                        MsgBox("User was closed.", MsgBoxStyle.Information, Me.Text)
                    End If

                End If

                ' Block User
                If .Cells("blocked").Selected Then
                    ' Blocking toggles. Unblocking clears date_blocked to DBNull, and blocking
                    ' stamps it with the server date.
                    If CBool(.Cells("blocked").Value) Then
                        If MsgBox("Un-Block this user? " & vbNewLine & "Continue?", vbYesNo + vbCritical + vbDefaultButton2, Me.Text) = vbYes Then
                            .Cells("blocked").Value = False
                            .Cells("date_blocked").Value = DBNull.Value
                            myBindingSource.EndEdit()
                            myAdapter.Update(myDataSet.Tables(0))
                            MsgBox("User was un-blocked.", MsgBoxStyle.Information, Me.Text)
                        Else
                            Exit Sub
                        End If
                    Else
                        If MsgBox("Block this user? " & vbNewLine & "Continue?", vbYesNo + vbCritical + vbDefaultButton2, Me.Text) = vbYes Then
                            .Cells("blocked").Value = True
                            .Cells("date_blocked").Value = GetServerDate()
                            myBindingSource.EndEdit()
                            myAdapter.Update(myDataSet.Tables(0))
                            MsgBox("User was blocked.", MsgBoxStyle.Information, Me.Text)
                        Else
                            Exit Sub
                        End If
                    End If

                End If

            End With

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' The editing TextBox is reused across cells, so both KeyPress handlers are removed before one
    ''' is added. Without this, handlers would pile up on each edit. The login is forced to lower
    ''' case and other text cells to upper case.
    ''' </summary>
    Private Sub dgvUsers_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvUsers.EditingControlShowing
        If dgvUsers.CurrentRow.Cells("user_login").Selected Then
            If TypeOf (e.Control) Is TextBox Then
                CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Lower 'Lowercase
            End If
        Else
            If TypeOf (e.Control) Is TextBox Then
                CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper 'Uppercase
            End If

        End If
        ' NO SPACES FOR LOGIN USE
        If TypeOf (e.Control) Is TextBox Then
            With dgvUsers
                Dim txt As TextBox = CType(e.Control, TextBox)
                RemoveHandler txt.KeyPress, AddressOf TextBox_NoSpaces_KeyPress
                RemoveHandler txt.KeyPress, AddressOf TextBox_AllowSpaces_KeyPress
                ' Login, employee id and initials get the handler named for no spaces, and all
                ' other text cells get the one named for allowing spaces.
                If .CurrentRow.Cells("user_login").Selected Or _
                    .CurrentRow.Cells("employee_id").Selected Or _
                    .CurrentRow.Cells("initial").Selected Then

                    AddHandler txt.KeyPress, AddressOf TextBox_NoSpaces_KeyPress
                Else
                    AddHandler txt.KeyPress, AddressOf TextBox_AllowSpaces_KeyPress

                End If
            End With
        End If

    End Sub


    ''' <summary>
    ''' Keeps the access grid in step with the selected user. The placeholder row has no id, so it
    ''' is skipped, and the access grid keeps whatever AddNewUser left in it.
    ''' </summary>
    Private Sub dgvUsers_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUsers.SelectionChanged
        Try
            If dgvUsers.Rows.Count <= 0 Then Exit Sub

            If IsDBNull(dgvUsers.CurrentRow.Cells("idusers").Value) Then Exit Sub

            ShowSelectedRowsUserAccess()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Supervisors get no explicit access rows. For other users, the access chosen in the list box
    ''' is added with add_right set and inserted at once.
    ''' </summary>
    Private Sub btnAddAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAccess.Click

        Try
            ' No puede añadirse usuario supervisor
            If CBool(dgvUsers.CurrentRow.Cells("admin").Value) Then Exit Sub

            Dim newRow As DataRow = myDataSetAccess.Tables(0).NewRow()
            newRow("idproject") = ProjectID
            newRow("idaccess") = ListBoxAccessList.SelectedValue
            newRow("idusers") = dgvUsers.CurrentRow.Cells("idusers").Value
            newRow("add_right") = True

            myDataSetAccess.Tables(0).Rows.Add(newRow)

            myBindingSourceAccess.MoveLast()

            ' The access name is only copied into the grid for display, because InsertCommand does
            ' not write the access column.
            dgvUserAccess.CurrentRow.Cells("access").Value = ListBoxAccessList.Text

            ' Save Changes
            myBindingSourceAccess.EndEdit()
            ' Update Dataset
            myAdapterAccess.Update(myDataSetAccess.Tables(0))

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected access row and saves it immediately through the access DeleteCommand.
    ''' </summary>
    Private Sub btnDeleteAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAccess.Click

        Try
            If dgvUserAccess.Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", vbYesNo + vbCritical + vbDefaultButton2, Me.Text) = vbYes Then
                myBindingSourceAccess.RemoveCurrent()
                'Save Changes - Deleting current row
                myBindingSourceAccess.EndEdit()
                'Update Data Source
                myAdapterAccess.Update(myDataSetAccess.Tables(0))
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the list box of available access types from the access table. The list box shows the
    ''' access name, and its SelectedValue gives the idaccess used by btnAddAccess.
    ''' </summary>
    Private Sub ShowSelectRowsAccessList()

        Dim myCommand As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        ' These locals hide the form's users adapter and dataset, so this lookup never disturbs
        ' the users grid.
        Dim myDataSet As New DataSet

        Try

            myDataSet.Tables.Clear()

            myCommand.Connection = myConn

            myCommand.CommandText = "SELECT idaccess,access FROM access "

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSet, "access")

            ListBoxAccessList.DataSource = myDataSet.Tables(0)
            ListBoxAccessList.ValueMember = "idaccess"
            ListBoxAccessList.DisplayMember = "access"

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Asks to save only when either dataset holds pending changes.
    ''' </summary>
    Private Sub CheckforChanges()

        Try
            'Panel activado (editando o adicionando datos) and datos han sido cambiado salvar datos?
            If myDataSet.HasChanges Or myDataSetAccess.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbYesNo + vbInformation, Me.Text) = vbYes Then

                    ' First remove the "New" user entry with empty datasource.
                    Dim LastRowIndex As Integer = myDataSet.Tables(0).Rows.Count - 1
                    ' Only the last row is checked, and it is dropped only when it is both newly
                    ' added and still without an id. Rows already saved are never removed here.
                    Dim myRow As DataRow = myDataSet.Tables(0).Rows(LastRowIndex)
                    If myRow.RowState = DataRowState.Added Then
                        If IsDBNull(myRow("idusers")) Then
                            myDataSet.Tables(0).Rows.Remove(myRow)
                        End If
                    End If

                    ' Unlike SaveDataTable, this saves without the new-id write-back. By this
                    ' point the id-less placeholder row has been dropped.
                    myAdapter.Update(myDataSet.Tables(0))
                    myAdapterAccess.Update(myDataSetAccess.Tables(0))

                    MsgBox("Save successfully.", MsgBoxStyle.Information, Me.Text)

                End If

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' SaveDataTable runs first so no earlier change is lost. If it fails, no row is added.
    ''' </summary>
    Private Sub AddNewUser()

        Try
            ' Clearing the search filter first matters: the placeholder's name and login are
            ' DBNull and would not match a LIKE filter, so the new row would be hidden.
            myBindingSource.Filter = ""

            If SaveDataTable() = False Then Exit Sub

            Dim newRow As DataRow = myDataSet.Tables(0).NewRow()
            newRow("user_name") = DBNull.Value
            newRow("user_login") = DBNull.Value
            ' The remaining defaults are set so the new row starts as open, not blocked, not a
            ' supervisor, department 1, and file size 0.
            newRow("iddepartment") = "1"
            newRow("closed") = False
            newRow("admin") = False
            newRow("blocked") = False
            newRow("employee_id") = DBNull.Value
            newRow("initial") = DBNull.Value
            newRow("position") = DBNull.Value
            newRow("date_created") = DBNull.Value
            newRow("date_closed") = DBNull.Value
            newRow("date_reset") = DBNull.Value
            newRow("filesize") = 0
            newRow("idcollector") = DBNull.Value
            newRow("password") = "1234"

            myDataSet.Tables(0).Rows.Add(newRow)

            myBindingSource.MoveLast()

            ' Clean up tabla user access y limpiar datagridview
            myDataSetAccess.Tables.Clear()

            ' Filtering on a DBNull id matches no rows in SQL, so this Fill gives an empty access
            ' table with the right columns and clears the access grid.
            myAdapterAccess.SelectCommand.Parameters("@idusers").Value = DBNull.Value

            myAdapterAccess.Fill(myDataSetAccess, "user_access")

            myBindingSourceAccess.DataSource = myDataSetAccess.Tables(0)

            dgvUserAccess.DataSource = myBindingSourceAccess

            BindingNavigator2.BindingSource = myBindingSourceAccess

            dgvUsers.Focus()

            ' The panels stay locked and Close reads Cancel until SaveDataTable's Finally block or
            ' the Cancel click restores them.
            TableLayoutPanelUser.Enabled = False
            TableLayoutPanelUserAccess.Enabled = False
            btnClose.Text = "Cancel"

            btnShowList.Enabled = False

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' The filter is applied by the binding source to the loaded rows, so searching never queries
    ''' the server.
    ''' </summary>
    Private Sub ToolStripTextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        ' filter data in dgv

        Dim Search As String = Trim(ToolStripTextBoxSearch.Text).Replace("'", "''")
        Search = EscapeLikeValue(Search)

        ' Single quotes are doubled for the filter expression, *, %, [ and ] are put in brackets so
        ' they match as plain text, and the match is a prefix on name
        ' or login. For O'B the filter is "user_name LIKE 'O''B%' OR user_login LIKE 'O''B%'".
        myBindingSource.Filter = "user_name LIKE '" & Search & "%'" & " OR " & "user_login LIKE '" & Search & "%'"


    End Sub

    ''' <summary>
    ''' Returns True when nothing needed saving or all updates succeeded, and False when an error
    ''' was shown.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the updates block the UI thread.
            Application.DoEvents()

            If dgvUsers.Rows.Count > 0 Then
                ' Validate form.
                Me.Validate()
                ' Stop any editing on the DataGridView so its contents are committed '
                myBindingSource.EndEdit()
                ' Both binding sources are committed, because HasChanges only sees edits that have
                ' reached the DataTables.
                myBindingSourceAccess.EndEdit()
                ' Determina si ha habido cualquier cambio en el datagridView `users´ para actualizar
                If myDataSet.HasChanges Or myDataSetAccess.HasChanges Then

                    ' Update Dataset Users
                    myAdapter.Update(myDataSet.Tables(0))
                    ' Obtiene el indice para insertar el nuevo id en el nuevo usuario
                    Dim CurRowNo As Integer = myBindingSource.Find("idusers", DBNull.Value)
                    ' After the insert the new row still has DBNull in idusers, because
                    ' InsertCommand returns no id. Find locates it by that DBNull. For example, if
                    ' the row is at position 0 and GetLastID gives 42, cell idusers becomes 42,
                    ' the row turns Modified, and the second Update issues the UPDATE with
                    ' idusers=42.
                    If CurRowNo >= 0 Then
                        Dim NewUserID As String = GetLastID()
                        dgvUsers.Rows(CurRowNo).Cells("idusers").Value = NewUserID
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                    ' Update Dataset Users Access
                    myAdapterAccess.Update(myDataSetAccess.Tables(0))
                End If
            End If
            ' Also reached when the grid is empty or nothing changed, so callers can treat
            ' "nothing to save" as success.
            SaveDataTable = True

        Catch ex As Exception

            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Cannot delete or update*" Then
                MsgBox("Cannot delete. Try again.", MsgBoxStyle.Exclamation, Me.Text)

            Else
                MsgBox(ex.Message)
            End If

        Finally
            ' Runs on every outcome and undoes the panel lock set by AddNewUser.
            Me.Cursor = Cursors.Default
            TableLayoutPanelUser.Enabled = True
            TableLayoutPanelUserAccess.Enabled = True
            btnClose.Text = "Close"
            btnShowList.Enabled = True

        End Try
    End Function

    ''' <summary>
    ''' Resets the current user's server password to a fixed prefix joined with gsPw. It then stamps
    ''' date_reset and saves the row through SaveDataTable.
    ''' </summary>
    Private Sub ButtonResetPassword_Click(sender As Object, e As EventArgs) Handles ButtonResetPassword.Click
        Dim myCommand As New MySqlCommand
        Try

            If MsgBox("Are you sure to reset password for this user?", vbYesNo + vbDefaultButton2, Me.Text) = vbYes Then

                Dim UserLogin As String = CStr(dgvUsers.CurrentRow.Cells("user_login").Value)
                ' The escaped login is quoted into both statements below, because MySQL account
                ' names can't be bound as parameters.
                Dim SafeLogin As String = MySqlHelper.EscapeString(Convert.ToString(UserLogin))
                myCommand.Connection = myConn
                myCommand.CommandText = "SET PASSWORD FOR '" & SafeLogin & "'@'%'=PASSWORD('1234" & gsPw & "')"
                myCommand.ExecuteNonQuery()

                ' GRANT with IDENTIFIED BY sets the password again and restores the standard
                ' privileges on the program's database.
                myCommand.CommandText = "GRANT select, insert, update, delete, execute ON `pellebexdb`.* TO '" & SafeLogin & "'@'%' IDENTIFIED BY '1234" & gsPw & "'"
                myCommand.ExecuteNonQuery()

                dgvUsers.CurrentRow.Cells("date_reset").Value = GetServerDate()

                MsgBox("Reset Password successful.", MsgBoxStyle.Information, Me.Text)

                ' The result is ignored. The date_reset edit is left pending if this save fails.
                SaveDataTable()

            End If

        Catch ex As Exception

            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Cannot delete or update*" Then
                MsgBox("Cannot delete. Try again.", MsgBoxStyle.Exclamation, Me.Text)

            Else
                MsgBox(ex.Message)
            End If

        End Try
    End Sub


#Region "Collector Assigned to User"

    ''' <summary>
    ''' Only idcollector is saved. collector_name is updated just so the grid shows the new name
    ''' without a reload.
    ''' </summary>
    Private Sub ButtonCollectorAssign_Click(sender As Object, e As EventArgs) Handles ButtonCollectorAssign.Click

        Try

            ' Cancelling the dialog leaves the row unchanged and saves nothing.
            If fSelectCollector.ShowDialog() = Windows.Forms.DialogResult.OK Then

                dgvUsers.CurrentRow.Cells("collector_name").Value = fSelectCollector.collector_name_return
                dgvUsers.CurrentRow.Cells("idcollector").Value = fSelectCollector.idcollector_return

                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)

                End If
            End If

        Catch ex As Exception

            MsgBox(ex.Message)


        End Try
    End Sub
#End Region
End Class
