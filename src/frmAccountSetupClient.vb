' Lets a user pick general-ledger (gl4) accounts for the project and register the ticked ones for
' one client in account_register. Load checks the user's add right, builds the accounts adapter
' and fills the grid through FillData. The search box filters the bound rows, and the toolbar
' buttons flag or unflag a gl4 record before reloading. Save runs CreateAccount, which needs
' client_id to be set through client_id_pass first, and the form closes with OK only when at least
' one row was inserted.
Imports MySql.Data.MySqlClient
Public Class frmAccountSetupClient
    ''' <summary>
    ''' Client key written only through client_id_pass. CreateAccount uses it as idclient in both
    ''' the duplicate check and the insert.
    ''' </summary>
    Dim client_id As String
    ''' <summary>
    ''' Second adapter, dataset and binding source, which CheckforChanges and SaveDataTable validate
    ''' and write back with Update. The grid itself is bound to the Accounts set declared below.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Adapter built in BasicForm_Load and filled by FillData. Its table backs the grid, the
    ''' navigator, the search filter, the remove button and CreateAccount.
    ''' </summary>
    Dim myAdapterAccounts As New MySqlDataAdapter
    Dim myDataSetAccounts As New DataSet
    Dim myBindingSourceAccounts As New BindingSource
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Result of GetAddRight for "FILE-CLIENT". Together with gbAdminStatus it gates editing,
    ''' adding, removing and creating accounts.
    ''' </summary>
    Dim AddRight As Boolean = False

    ''' <summary>
    ''' One dialog instance is created with the form and reused on every add; Idgl4_return is read
    ''' from it after an OK result.
    ''' </summary>
    Dim fSelectGL_All As New frmSelectGL_All

    'pass variable
    WriteOnly Property client_id_pass() As Object
        Set(ByVal Value As Object)
            ' The Object value is converted to String on assignment.
            client_id = Value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        InitializeComponent()
        ' Applies the shared grid settings before the grid is docked to fill its container.
        Set_DataGridview_Properties5(Me.DataGridViewAccount)
        Me.DataGridViewAccount.Dock = DockStyle.Fill

    End Sub


    '-----------------------------------------------EDIT----------------------------------------------
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' F1 has no action. The keypad Divide key moves focus to the search box.
            Case (Keys.F1)
            Case (Keys.Divide)
                Me.TextBoxSearch.Focus()
        End Select

        ' Ctrl+S goes through the Save button, so the keyboard path runs the same CreateAccount
        ' logic and the same close-on-success behaviour.
        If e.KeyCode = (Keys.S) AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Here is the proper code to add to your forms to allow users access. Create moduleid for each form.
        AddRight = GetAddRight(gsUserID, "FILE-CLIENT")

        ' Only non-admins lacking the add right get a read-only grid; admins always keep the grid
        ' editable.
        If Not gbAdminStatus Then
            If Not AddRight Then
                Me.DataGridViewAccount.ReadOnly = True
            End If
        End If


        'All
        myAdapterAccounts = CreateAdapterCommands_AccountSetup_All()

        ' The adapter has to exist before this call, because FillData writes the @idproject
        ' parameter on its SelectCommand.
        FillData()
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Reloads the gl4 list for the current ProjectID and rebinds grid and navigator to the new
    ''' table. Errors are shown in a message box and not rethrown.
    ''' </summary>
    Private Sub FillData()
        Try

            'All
            myDataSetAccounts.Tables.Clear()
            ' ProjectID is read on every call, so a reload always reflects the current project.
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.Fill(myDataSetAccounts, "table")
            ' Tables were cleared above, so Tables(0) is the "table" just filled, not rows from an
            ' earlier load.
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            DataGridViewAccount.DataSource = myBindingSourceAccounts
            BindingNavigator1.BindingSource = myBindingSourceAccounts

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit push a cell still being edited into its DataRow, so HasChanges
            ' sees it.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                Dim Msg As String, Style As Integer, Title As String, Response As Integer
                Msg = "Your changes haven't been saved yet. Do you want to save them?"
                Style = vbYesNo + vbInformation + vbDefaultButton1
                Title = Me.Text
                Response = MsgBox(Msg, Style, Title)
                ' Choosing No leaves the pending changes in the dataset and writes nothing.
                If Response = vbYes Then ' User chose Yes.
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' The error type is chosen by matching text in the exception message: a message
            ' containing "Column" maps to the empty-column text, and one containing "Duplicate"
            ' maps to the duplicate text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True whenever no exception occurs, including when the grid has no rows and nothing
    ''' is written. It returns False only when Update throws.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before a possibly slow Update.
            Application.DoEvents()

            If Me.DataGridViewAccount.Rows.Count > 0 Then

                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If

            End If

            SaveDataTable = True

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' Finally restores the cursor on both success and failure.
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' CreateAccount returns True only if at least one account_register row was inserted.
        If CreateAccount() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' When the form is shown with ShowDialog, assigning Cancel also ends the dialog once
            ' this handler returns.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            MsgBox("Accounts not created.", vbOKOnly + vbInformation, Me.Text)
        End If
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        ' The text is trimmed, so a search of "  10 " filters exactly like "10".
        Dim strPattern As String = Trim(TextBoxSearch.Text)
        ' Doubling single quotes keeps the value inside the quoted literal of the filter
        ' expression.
        strPattern = strPattern.Replace("'", "''")
        ' Wildcard and bracket characters are wrapped in brackets so they match as plain text.
        strPattern = EscapeLikeValue(strPattern)
        ' Prefix match on three columns. Typing "10" gives short_name LIKE '10%' OR gl4_name LIKE
        ' '10%' OR gl4_code LIKE '10%'. An empty box gives LIKE '%' on each column.
        myBindingSourceAccounts.Filter = "short_name LIKE '" & strPattern & "%' OR gl4_name LIKE '" & strPattern & "%' OR gl4_code LIKE '" & strPattern & "%'"
    End Sub

    'select new account
    Private Sub UpdateGL()
        ' Lets the user pick a gl4 record and sets its subsidiary and account columns to 1
        ' directly in the database. It then reloads the grid so the change is visible.
        Dim myCommand As New MySqlCommand
        Try
            ' Exit Sub inside Try still runs the Finally block, so the command is disposed on this
            ' path too.
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
                myCommand.Connection = myConn
                ''add to used list
                myCommand.CommandText = "UPDATE gl4 SET subsidiary='" & "1" & "', account='" & "1" & "' WHERE idgl4=@idgl4"
                ' The id comes from the selection dialog, and it is read only after the dialog
                ' returns OK.
                myCommand.Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                myCommand.ExecuteNonQuery()


                ' loaded is cleared around the reload and set again afterwards.
                loaded = False
                FillData()
                loaded = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try
    End Sub

    Private Sub ToolStripButtonAddAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddAccount.Click
        UpdateGL()
    End Sub

    Private Sub ToolStripButtonRemoveAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            ' This uses the same permission rule as UpdateGL and CreateAccount, but here it fails
            ' silently.
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If
            ' vbDefaultButton2 makes No the default, so pressing Enter does not remove the
            ' account.
            If MsgBox("Are you sure to remove this account?", vbYesNo + vbDefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        ' The row is not deleted; its subsidiary and account flags are cleared on
                        ' the current row only.
                        .CurrentRow.Cells("subsidiary").Value = False
                        .CurrentRow.Cells("account").Value = False
                        ' Validate and EndEdit commit the cell values into the DataRow so Update
                        ' sees a modified row.
                        Me.Validate()
                        myBindingSourceAccounts.EndEdit()
                        ' Writes through the adapter's update command and then reloads from the
                        ' database.
                        myAdapterAccounts.Update(myDataSetAccounts.Tables(0))
                        loaded = False
                        FillData()
                        loaded = True
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewAccount_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAccount.CellDoubleClick

    End Sub

    Private Sub DataGridViewAccount_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewAccount.KeyDown

    End Sub

    ''' <summary>
    ''' Inserts one account_register row for client_id per ticked grid row, skipping gl4 ids already
    ''' registered for this project and client. Example: with three rows ticked and the second
    ''' already registered, the first and third are inserted and the result is True; if all three
    ''' exist, it returns False.
    ''' </summary>
    Private Function CreateAccount() As Boolean
        CreateAccount = False
        Dim ds As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmdT As New MySqlCommand
        Dim doc_type As String = ""
        Try
            ' Without admin status or the add right, the function returns False before touching
            ' the database.
            If Not (gbAdminStatus Or AddRight) Then
                Exit Function
            End If

            cmdT.Connection = myConn
            doc_type = GetDocTypeID("ACCOUNT REGISTER")
            'gl4 loop
            With myDataSetAccounts.Tables(0)
                ' An empty table skips the loop and returns False.
                If .Rows.Count > 0 Then
                    For p = 0 To Me.DataGridViewAccount.Rows.Count - 1
                        ' Each grid row is read together with the table row bound to it, so a
                        ' search filter or sort still pairs each tick with its own idgl4. An
                        ' unticked cell may hold Nothing, which CBool turns into False.
                        If CBool(Me.DataGridViewAccount.Rows(p).Cells("selected").Value) = True Then

                            Dim idgl4 As String = CStr(CType(Me.DataGridViewAccount.Rows(p).DataBoundItem, DataRowView).Item("idgl4"))


                            'check if existing account
                            cmdT.CommandText = "SELECT count(*) as acc_count FROM account_register " &
                                               "WHERE idproject=@idproject AND idclient=@idclient AND idgl4=@idgl4 "
                            ' cmdT is reused for both the count query and the insert, so its
                            ' parameters are cleared before each new command text.
                            cmdT.Parameters.Clear()
                            cmdT.Parameters.AddWithValue("@idproject", ProjectID)
                            cmdT.Parameters.AddWithValue("@idclient", client_id)
                            cmdT.Parameters.AddWithValue("@idgl4", idgl4)
                            ' Fill appends to an existing table, so clearing makes Rows(0) hold
                            ' this gl4's count and not a previous one.
                            ds.Rows.Clear()
                            da.SelectCommand = cmdT
                            da.Fill(ds)
                            With ds
                                If .Rows.Count > 0 Then
                                    Dim acc_count As String = .Rows(0)("acc_count")
                                    ' The count comes back as a string and is compared
                                    ' numerically; any existing row skips this gl4 without
                                    ' touching the return value.
                                    If CDbl(acc_count) > 0 Then
                                        Continue For
                                    End If
                                End If
                            End With


                            'create record
                            Dim arg As New ACCOUNT_REGISTER_ITEMS
                            arg = GetAvailableAccountDoc(doc_type)
                            ' When no document number is free, the loop stops here. Rows inserted
                            ' earlier in the loop stay in the database, and the function returns
                            ' True if any were written.
                            If arg.idaccount_register Is Nothing Then
                                MsgBox("No available document. Please issue document.", MsgBoxStyle.Information, Me.Text)
                                Exit Function
                            End If
                            Dim iddoc_num As String = arg.idaccount_register
                            ' Document date and creation date both use the server date in
                            ' yyyy-MM-dd form, not the client clock.
                            Dim Doc_Date As String = Format(GetServerDate, "yyyy-MM-dd")
                            Dim idclient As String = client_id
                            Dim idusers As String = gsUserID
                            Dim sched_payment As String = 0
                            Dim idmodepayment As String = 4 'cash
                            Dim date_created As String = Format(GetServerDate, "yyyy-MM-dd")
                            ' Flag columns are written as fixed literals: holdout 0, forwarded 0,
                            ' closed 0, posted 1 and forward_balance 0. Only ids and dates are
                            ' passed as parameters.
                            cmdT.CommandText = "INSERT INTO account_register SET idproject=@idproject," &
                                               "iddoc_num=@iddoc_num," &
                                               "doc_date=@doc_date," &
                                               "idgl4=@idgl4," &
                                               "idclient=@idclient," &
                                               "idusers=@idusers," &
                                               "sched_payment='" & sched_payment & "'," &
                                               "holdout='" & 0 & "'," &
                                               "idmodepayment='" & idmodepayment & "'," &
                                               "forwarded='" & 0 & "'," &
                                               "closed='" & 0 & "'," &
                                               "posted='" & 1 & "'," &
                                               "date_created=@date_created," &
                                               "forward_balance='" & 0 & "'"
                            cmdT.Parameters.Clear()
                            cmdT.Parameters.AddWithValue("@idproject", ProjectID)
                            cmdT.Parameters.AddWithValue("@iddoc_num", iddoc_num)
                            cmdT.Parameters.AddWithValue("@doc_date", Doc_Date)
                            cmdT.Parameters.AddWithValue("@idgl4", idgl4)
                            cmdT.Parameters.AddWithValue("@idclient", idclient)
                            cmdT.Parameters.AddWithValue("@idusers", idusers)
                            cmdT.Parameters.AddWithValue("@date_created", date_created)
                            cmdT.ExecuteNonQuery()

                            ' Set after each successful insert, so one insert is enough to make
                            ' the form close with OK.
                            CreateAccount = True

                        End If
                    Next
                End If
            End With


        Catch ex As Exception
            ' On an exception, the result is whatever had been assigned before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.Text)
        Finally
            ds.Dispose()
            da.Dispose()
            cmdT.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Registers the ticked rows with a different duplicate rule than CreateAccount. It stops as
    ''' soon as the client has any account_register row in the project, whatever the gl4.
    ''' </summary>
    Private Function CreateAccount_orig() As Boolean
        Dim ds As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmdT As New MySqlCommand
        Dim doc_type As String = ""
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Function
            End If

            'check if existing account
            cmdT.Connection = myConn
            ' This count has no idgl4 condition, so it checks the client as a whole.
            cmdT.CommandText = "SELECT count(*) as acc_count FROM account_register " &
                               "WHERE idproject=@idproject AND idclient=@idclient "
            cmdT.Parameters.Clear()
            cmdT.Parameters.AddWithValue("@idproject", ProjectID)
            cmdT.Parameters.AddWithValue("@idclient", client_id)
            da.SelectCommand = cmdT
            da.Fill(ds)
            With ds
                If .Rows.Count > 0 Then
                    Dim acc_count As String = .Rows(0)("acc_count")
                    ' One existing record is enough to skip every ticked row.
                    If CDbl(acc_count) > 0 Then
                        Exit Function
                    End If
                End If
            End With


            'create account
            doc_type = GetDocTypeID("ACCOUNT REGISTER")

            'gl4 loop
            With myDataSetAccounts.Tables(0)
                If .Rows.Count > 0 Then
                    ' Loops over table row indexes and reads the tick from the grid row with the
                    ' same index p.
                    For p = 0 To .Rows.Count - 1
                        If CBool(Me.DataGridViewAccount.Rows(p).Cells("selected").Value) = True Then


                            'get not used doc num
                            'create record
                            Dim arg As New ACCOUNT_REGISTER_ITEMS
                            arg = GetAvailableAccountDoc(doc_type)
                            If arg.idaccount_register Is Nothing Then
                                MsgBox("No available document. Please issue document.", MsgBoxStyle.Information, Me.Text)
                                Exit Function
                            End If
                            Dim iddoc_num As String = arg.idaccount_register
                            Dim Doc_Date As String = Format(GetServerDate, "yyyy-MM-dd")
                            ' idgl4 is taken from table row p, not from the grid row's bound item.
                            Dim idgl4 As String = CStr(.Rows(p).Item("idgl4"))
                            Dim idclient As String = client_id
                            Dim idusers As String = gsUserID
                            Dim sched_payment As String = 0
                            Dim idmodepayment As String = 4 'cash
                            Dim date_created As String = Format(GetServerDate, "yyyy-MM-dd")
                            ' Same insert as CreateAccount except that holdout is not set and
                            ' forward_balance is written as null instead of 0.
                            cmdT.CommandText = "INSERT INTO account_register SET idproject=@idproject," &
                                               "iddoc_num=@iddoc_num," &
                                               "doc_date=@doc_date," &
                                               "idgl4=@idgl4," &
                                               "idclient=@idclient," &
                                               "idusers=@idusers," &
                                               "sched_payment='" & sched_payment & "'," &
                                               "idmodepayment='" & idmodepayment & "'," &
                                               "forwarded='" & 0 & "'," &
                                               "closed='" & 0 & "'," &
                                               "posted='" & 1 & "'," &
                                               "date_created=@date_created," &
                                               "forward_balance=null"
                            cmdT.Parameters.Clear()
                            cmdT.Parameters.AddWithValue("@idproject", ProjectID)
                            cmdT.Parameters.AddWithValue("@iddoc_num", iddoc_num)
                            cmdT.Parameters.AddWithValue("@doc_date", Doc_Date)
                            cmdT.Parameters.AddWithValue("@idgl4", idgl4)
                            cmdT.Parameters.AddWithValue("@idclient", idclient)
                            cmdT.Parameters.AddWithValue("@idusers", idusers)
                            cmdT.Parameters.AddWithValue("@date_created", date_created)
                            cmdT.ExecuteNonQuery()

                        End If
                    Next
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.Text)
        Finally
            ds.Dispose()
            da.Dispose()
            cmdT.Dispose()
        End Try
    End Function

End Class
