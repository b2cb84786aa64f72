' Maintains the other_liabilities table through an editable grid, where each row is a title plus
' ten pairs of project GL ID and account text. When the form is shown, an adapter with
' parameterised update, insert and delete commands fills a DataSet, which is bound to the grid
' through a BindingSource. The PROJECT table, read in idproject order, supplies the headers of the
' ten account columns. Each change (cell edit, new row, removal, GL selection or reset) ends the
' binding edit and calls Update on that same adapter, so the database is written while the user
' works. GL choices come from a reused selection dialog that is given the project ID of the
' selected column.
Imports MySql.Data.MySqlClient
Public Class frmOtherLiabilitiesSetup
    ''' <summary>
    ''' Shared command object. Load gives it the connection and timeout, and Shown uses it for the
    ''' project query, so Load must run before Shown.
    ''' </summary>
    Private myCommand As New MySqlCommand
    Private myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Holds the other_liabilities rows as Tables(0). All add, remove, edit, select and reset paths
    ''' read and update that table.
    ''' </summary>
    Private myDataSet As New DataSet
    ''' <summary>
    ''' Receives the PROJECT rows, which are used only to fill the two project arrays and the column
    ''' headers.
    ''' </summary>
    Private myTable As New DataTable
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Ten slots, indexes 0 to 9. Slot i belongs to grid column account(i+1) and data column
    ''' project(i+1)_idgl4. For example, slot 2 maps to account3 and project3_idgl4.
    ''' </summary>
    Private Project_Name_Array(9) As String
    Private Project_ID_Array(9) As String
    Private loaded As Boolean = False
    Private AddRight As Boolean = False
    ''' <summary>
    ''' One dialog instance is kept for the form's lifetime and shown again for each selection. Its
    ''' project_id_pass is set before every ShowDialog, and its return properties are read
    ''' afterwards.
    ''' </summary>
    Private fSelectGL_All As New frmSelectGL_All_PerProject

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the designer setup first so that DataGridViewAccount exists before the shared module
    ''' applies its grid settings to it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' set datagridview
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccount)
    End Sub
    Private Sub BasicForm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Escape closes the form from the keyboard, the same as the Close button.
    ''' </summary>
    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Admin users skip the rights check. Other users without the add right get a read-only grid
    ''' and all four editing buttons disabled, which also turns off the Enter shortcut in the grid's
    ''' KeyDown handler.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' user access rights
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridViewAccount.ReadOnly = True
                ButtonAddTitle.Enabled = False
                ButtonRemove.Enabled = False
                ButtonSelectGL.Enabled = False
                ButtonResetGL.Enabled = False
            End If
        End If
        'set mycommand
        myCommand.Connection = myConn
        ' The timeout is 600 seconds and applies to the project query that runs through this
        ' command in Shown.
        myCommand.CommandTimeout = 600
    End Sub

    ''' <summary>
    ''' Runs after Load, so the connection and rights are already set. The liabilities data is
    ''' loaded first, then the project names become the account column headers.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' show all transactions in data grid view
        Try
            ' Lets pending paint messages run so the form appears before the database reads block
            ' the UI thread.
            Application.DoEvents()
            ' Set the Adapter.
            myAdapter = CreateAdapterCommands_OtherAssets()
            'fill dtaagrigview
            FillData()
            'project_id
            myCommand.CommandText = "SELECT * FROM PROJECT ORDER BY idproject"
            ' From here on, the adapter's select command is the project query. Later Update calls
            ' use only its update, insert and delete commands, which still come from
            ' CreateAdapterCommands_OtherAssets.
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myTable)
            'find
            With myTable
                If .Rows.Count > 0 Then
                    ' Stops at the smaller of the project count and 10. With 3 projects, only
                    ' account1 to account3 get project headers and the other columns keep their
                    ' designer headers. With 12 projects, the last two are ignored.
                    For i As Integer = 0 To Math.Min(.Rows.Count, Project_ID_Array.Length) - 1
                        Project_Name_Array(i) = .Rows(i).Item("project_name")
                        Project_ID_Array(i) = .Rows(i).Item("idproject")
                        With DataGridViewAccount
                            ' Maps loop index i to the grid column account(i+1), for example i = 4
                            ' to account5.
                            Select Case i
                                Case 0
                                    .Columns("account1").HeaderText = Project_Name_Array(0)
                                Case 1
                                    .Columns("account2").HeaderText = Project_Name_Array(1)
                                Case 2
                                    .Columns("account3").HeaderText = Project_Name_Array(2)
                                Case 3
                                    .Columns("account4").HeaderText = Project_Name_Array(3)
                                Case 4
                                    .Columns("account5").HeaderText = Project_Name_Array(4)
                                Case 5
                                    .Columns("account6").HeaderText = Project_Name_Array(5)
                                Case 6
                                    .Columns("account7").HeaderText = Project_Name_Array(6)
                                Case 7
                                    .Columns("account8").HeaderText = Project_Name_Array(7)
                                Case 8
                                    .Columns("account9").HeaderText = Project_Name_Array(8)
                                Case 9
                                    .Columns("account10").HeaderText = Project_Name_Array(9)
                            End Select
                        End With
                    Next
                End If
            End With
        Catch ex As Exception
            ' Any failure in the whole load sequence, including a missing column name, is shown as
            ' a message and the form stays open.
            MsgBox(ex.Message)
        End Try
    End Sub
    ' populate data grid view
    Private Sub FillData()
        ' Clearing the tables first means the fill creates a fresh table at index 0 instead of
        ' merging into an earlier one. The grid then always binds to that single table.
        Try
            ' Fill the DataSet.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet)
            ' Bind the DataGridView to the BindingSource
            ' and load the data from the database.
            myBindingSource.DataSource = myDataSet.Tables(0)
            ' The grid binds through the BindingSource, so the other methods use
            ' myBindingSource.Current and EndEdit to reach the DataRow behind the grid's current
            ' row.
            DataGridViewAccount.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the adapter used for all reads and saves of other_liabilities. Update and delete
    ''' match rows only by idother_liabilities. Insert supplies no ID and reads nothing back, so a
    ''' newly inserted row keeps a null ID in the DataSet until Add_Other_Assets sets it.
    ''' </summary>
    Private Function CreateAdapterCommands_OtherAssets() As MySqlDataAdapter
        ' Create and returns a DataAdapter for working with the DataGridView.

        Dim adapter As New MySqlDataAdapter()

        ' Set the SELECT command.
        adapter.SelectCommand = New MySqlCommand("SELECT * FROM other_liabilities ", myConn)

        ' Set the UPDATE command and parameters.
        adapter.UpdateCommand = New MySqlCommand("UPDATE other_liabilities " & _
"SET other_liabilities_title=@other_liabilities_title, project1_idgl4=@project1_idgl4, project2_idgl4=@project2_idgl4, project3_idgl4=@project3_idgl4, " & _
 "project4_idgl4=@project4_idgl4, project5_idgl4=@project5_idgl4, project6_idgl4=@project6_idgl4, project7_idgl4=@project7_idgl4, project8_idgl4=@project8_idgl4, " & _
  "project9_idgl4=@project9_idgl4, project10_idgl4=@project10_idgl4, account1=@account1, account2=@account2, account3=@account3, account4=@account4, account5=@account5, " & _
  "account6=@account6, account7=@account7, account8=@account8, account9=@account9, account10=@account10 " & _
  "WHERE idother_liabilities=@idother_liabilities", myConn)
        ' Parameters are bound by source column name, so each command reads the current value of
        ' the matching DataRow column when Update runs.
        adapter.UpdateCommand.Parameters.Add("@idother_liabilities", MySqlDbType.Int16, 2, "idother_liabilities")
        adapter.UpdateCommand.Parameters.Add("@other_liabilities_title", MySqlDbType.String, 100, "other_liabilities_title")
        adapter.UpdateCommand.Parameters.Add("@project1_idgl4", MySqlDbType.Int16, 2, "project1_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project2_idgl4", MySqlDbType.Int16, 2, "project2_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project3_idgl4", MySqlDbType.Int16, 2, "project3_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project4_idgl4", MySqlDbType.Int16, 2, "project4_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project5_idgl4", MySqlDbType.Int16, 2, "project5_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project6_idgl4", MySqlDbType.Int16, 2, "project6_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project7_idgl4", MySqlDbType.Int16, 2, "project7_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project8_idgl4", MySqlDbType.Int16, 2, "project8_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project9_idgl4", MySqlDbType.Int16, 2, "project9_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project10_idgl4", MySqlDbType.Int16, 2, "project10_idgl4")
        adapter.UpdateCommand.Parameters.Add("@account1", MySqlDbType.VarString, 45, "account1")
        adapter.UpdateCommand.Parameters.Add("@account2", MySqlDbType.VarString, 45, "account2")
        adapter.UpdateCommand.Parameters.Add("@account3", MySqlDbType.VarString, 45, "account3")
        adapter.UpdateCommand.Parameters.Add("@account4", MySqlDbType.VarString, 45, "account4")
        adapter.UpdateCommand.Parameters.Add("@account5", MySqlDbType.VarString, 45, "account5")
        adapter.UpdateCommand.Parameters.Add("@account6", MySqlDbType.VarString, 45, "account6")
        adapter.UpdateCommand.Parameters.Add("@account7", MySqlDbType.VarString, 45, "account7")
        adapter.UpdateCommand.Parameters.Add("@account8", MySqlDbType.VarString, 45, "account8")
        adapter.UpdateCommand.Parameters.Add("@account9", MySqlDbType.VarString, 45, "account9")
        adapter.UpdateCommand.Parameters.Add("@account10", MySqlDbType.VarString, 45, "account10")

        ' Set the INSERT command and parameter.
        adapter.InsertCommand = New MySqlCommand("INSERT INTO other_liabilities SET other_liabilities_title=@other_liabilities_title," & _
        "project1_idgl4=@project1_idgl4,project2_idgl4=@project2_idgl4, project3_idgl4=@project3_idgl4, project4_idgl4=@project4_idgl4, project5_idgl4=@project5_idgl4, project6_idgl4=@project6_idgl4, project7_idgl4=@project7_idgl4, project8_idgl4=@project8_idgl4, project9_idgl4=@project9_idgl4, project10_idgl4=@project10_idgl4, " & _
        "account1=@account1, account2=@account2, account3=@account3, account4=@account4, account5=@account5, account6=@account6, account7=@account7, account8=@account8, account9=@account9, account10=@account10", myConn)
        ' The insert column list matches the update list without the key, so a new row's title and
        ' all twenty account fields are sent, most of them null for a fresh row.
        adapter.InsertCommand.Parameters.Add("@other_liabilities_title", MySqlDbType.VarString, 100, "other_liabilities_title")
        adapter.InsertCommand.Parameters.Add("@project1_idgl4", MySqlDbType.Int16, 2, "project1_idgl4")
        adapter.InsertCommand.Parameters.Add("@project2_idgl4", MySqlDbType.Int16, 2, "project2_idgl4")
        adapter.InsertCommand.Parameters.Add("@project3_idgl4", MySqlDbType.Int16, 2, "project3_idgl4")
        adapter.InsertCommand.Parameters.Add("@project4_idgl4", MySqlDbType.Int16, 2, "project4_idgl4")
        adapter.InsertCommand.Parameters.Add("@project5_idgl4", MySqlDbType.Int16, 2, "project5_idgl4")
        adapter.InsertCommand.Parameters.Add("@project6_idgl4", MySqlDbType.Int16, 2, "project6_idgl4")
        adapter.InsertCommand.Parameters.Add("@project7_idgl4", MySqlDbType.Int16, 2, "project7_idgl4")
        adapter.InsertCommand.Parameters.Add("@project8_idgl4", MySqlDbType.Int16, 2, "project8_idgl4")
        adapter.InsertCommand.Parameters.Add("@project9_idgl4", MySqlDbType.Int16, 2, "project9_idgl4")
        adapter.InsertCommand.Parameters.Add("@project10_idgl4", MySqlDbType.Int16, 2, "project10_idgl4")
        adapter.InsertCommand.Parameters.Add("@account1", MySqlDbType.VarString, 45, "account1")
        adapter.InsertCommand.Parameters.Add("@account2", MySqlDbType.VarString, 45, "account2")
        adapter.InsertCommand.Parameters.Add("@account3", MySqlDbType.VarString, 45, "account3")
        adapter.InsertCommand.Parameters.Add("@account4", MySqlDbType.VarString, 45, "account4")
        adapter.InsertCommand.Parameters.Add("@account5", MySqlDbType.VarString, 45, "account5")
        adapter.InsertCommand.Parameters.Add("@account6", MySqlDbType.VarString, 45, "account6")
        adapter.InsertCommand.Parameters.Add("@account7", MySqlDbType.VarString, 45, "account7")
        adapter.InsertCommand.Parameters.Add("@account8", MySqlDbType.VarString, 45, "account8")
        adapter.InsertCommand.Parameters.Add("@account9", MySqlDbType.VarString, 45, "account9")
        adapter.InsertCommand.Parameters.Add("@account10", MySqlDbType.VarString, 45, "account10")

        ' Set the DELETE command and parameter.
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM other_liabilities WHERE idother_liabilities=@idother_liabilities", myConn)
        ' Delete uses the row's key, so a row whose ID is still null in the DataSet matches no
        ' database row.
        adapter.DeleteCommand.Parameters.Add("@idother_liabilities", MySqlDbType.Int16, 2, "idother_liabilities")
        Return adapter
    End Function

    ''' <summary>
    ''' Saves in two passes. First a row with an empty title is inserted. Then the row whose ID is
    ''' still null is found, given the ID from GetLastID, and saved again. That second save is an
    ''' UPDATE, because the row is now Modified, and its WHERE clause uses the new ID.
    ''' </summary>
    Private Sub Add_Other_Assets()
        ' add new rows in the parent table:'
        Try
            ' create new row
            Dim NewRow As DataRow
            NewRow = myDataSet.Tables(0).NewRow()
            ' The title is set to an empty string rather than left null, so the INSERT sends a
            ' value for other_liabilities_title.
            NewRow("other_liabilities_title") = ""
            myDataSet.Tables(0).Rows.Add(NewRow)
            ' Validate, end edit and update.
            Me.Validate()
            myBindingSource.EndEdit()
            ' The row's state is Added, so this Update sends the INSERT command and then marks the
            ' row Unchanged.
            myAdapter.Update(myDataSet.Tables(0))
            'add idothers '
            myBindingSource.MoveLast()
            DataGridViewAccount.Focus()
            ' Searches the bound view for the row whose key is still null. The index it returns is
            ' then used on the table's Rows, which assumes the view's order matches the table's
            ' order.
            Dim i As Integer = myBindingSource.Find("idother_liabilities", DBNull.Value)
            If i >= 0 Then
                Dim lastID As String = GetLastID()
                ' Setting the key makes the row Modified, so the next Update matches it in the
                ' database by this value.
                myDataSet.Tables(0).Rows(i)("idother_liabilities") = lastID
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
            End If
        Catch ex As Exception
            ' The failure is reported with its own message. The failed row is still the last one.
            ' It is removed from the table only if its INSERT was not saved, so a row already in
            ' the database stays in the grid.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            myBindingSource.MoveLast()
            ' RowState is Added only if the INSERT did not complete. A row that was inserted and
            ' failed only on the ID step is left in place.
            If CType(myBindingSource.Current, DataRowView).Row.RowState = DataRowState.Added Then myBindingSource.RemoveCurrent()
            ' Validate, end edit and update.
            Me.Validate()
            myBindingSource.EndEdit()
        End Try
    End Sub

    Private Sub ButtonAddTitle_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddTitle.Click
        Add_Other_Assets()
    End Sub

    ''' <summary>
    ''' The confirm box uses DefaultButton2, so pressing Enter answers No. Only a Yes answer with at
    ''' least one grid row removes the current row.
    ''' </summary>
    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        Try
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        Me.Validate()
                        myBindingSource.EndEdit()
                        myBindingSource.RemoveCurrent()
                        ' RemoveCurrent marks the row Deleted, and this Update sends the DELETE
                        ' for its idother_liabilities.
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each finished cell edit is saved at once. This is how title changes reach the database,
    ''' through the UPDATE command keyed by the row's ID.
    ''' </summary>
    Private Sub DataGridViewAccount_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAccount.CellEndEdit
        Try
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectGL_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectGL.Click
        Select_GL()
    End Sub
    ''' <summary>
    ''' Works out which project the selected account column belongs to, opens the GL picker for that
    ''' project, and writes the chosen GL ID and text into the matching pair of columns of the
    ''' current row. Nothing changes if the picker does not return OK.
    ''' </summary>
    Private Sub Select_GL()
        Try
            ' Stays 0 when no account cell of the current row is selected, for example when only
            ' the title cell is selected. Because each check overwrites it, the highest selected
            ' account column wins: with account2 and account5 both selected, Project_ID comes from
            ' slot 4.
            Dim Project_ID As Integer = 0
            With DataGridViewAccount.CurrentRow
                If .Cells("account1").Selected Then
                    Project_ID = Project_ID_Array(0)
                End If
                If .Cells("account2").Selected Then
                    Project_ID = Project_ID_Array(1)
                End If
                If .Cells("account3").Selected Then
                    Project_ID = Project_ID_Array(2)
                End If
                If .Cells("account4").Selected Then
                    Project_ID = Project_ID_Array(3)
                End If
                If .Cells("account5").Selected Then
                    Project_ID = Project_ID_Array(4)
                End If
                If .Cells("account6").Selected Then
                    Project_ID = Project_ID_Array(5)
                End If
                If .Cells("account7").Selected Then
                    Project_ID = Project_ID_Array(6)
                End If
                If .Cells("account8").Selected Then
                    Project_ID = Project_ID_Array(7)
                End If
                If .Cells("account9").Selected Then
                    Project_ID = Project_ID_Array(8)
                End If
                If .Cells("account10").Selected Then
                    Project_ID = Project_ID_Array(9)
                End If
            End With
            ' select gl
            fSelectGL_All.project_id_pass = Project_ID
            If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim idgl4 As String = fSelectGL_All.Idgl4_return
                ' The text is the code and name joined with " - " and cut to 100 characters. For
                ' example, code 1010 and name Cash give "1010 - Cash".
                Dim account As String = Microsoft.VisualBasic.Left(fSelectGL_All.gl4_code_return & " - " & fSelectGL_All.gl4_name_return, 100)
                With DataGridViewAccount.CurrentRow
                    If .Cells("account1").Selected Then
                        ' The row is taken from the binding source's current item, so a sort or
                        ' filter does not change which row is written. Each check is separate, so
                        ' every selected account cell in the row receives the same account.
                        CType(myBindingSource.Current, DataRowView).Row.Item("project1_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account1") = account
                    End If
                    If .Cells("account2").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project2_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account2") = account
                    End If
                    If .Cells("account3").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project3_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account3") = account
                    End If
                    If .Cells("account4").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project4_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account4") = account
                    End If
                    If .Cells("account5").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project5_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account5") = account
                    End If
                    If .Cells("account6").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project6_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account6") = account
                    End If
                    If .Cells("account7").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project7_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account7") = account
                    End If
                    If .Cells("account8").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project8_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account8") = account
                    End If
                    If .Cells("account9").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project9_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account9") = account
                    End If
                    If .Cells("account10").Selected Then
                        CType(myBindingSource.Current, DataRowView).Row.Item("project10_idgl4") = idgl4
                        CType(myBindingSource.Current, DataRowView).Row.Item("account10") = account
                    End If
                End With
                ' update daataset
                myBindingSource.EndEdit()
                ' The assigned values make the row Modified, so this Update sends the UPDATE
                ' command for it.
                myAdapter.Update(myDataSet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter starts GL selection from the keyboard in the same way as the Select GL button.
    ''' </summary>
    Private Sub DataGridViewAccount_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewAccount.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If DataGridViewAccount.CurrentRow Is Nothing Then Exit Sub
                ' Enter is the Select GL button's key, so it does nothing while that button is off.
                If ButtonSelectGL.Enabled = False Then Exit Sub
                With DataGridViewAccount.CurrentRow
                    ' Enter on the title cell is left to the grid's normal handling, because the
                    ' title has no GL.
                    If .Cells("other_liabilities_title").Selected Then Exit Sub

                    ' select gl
                    Select_GL()
                    ' Suppressing the key stops the grid from moving to the next row after Enter,
                    ' so the current row stays the one just updated.
                    e.SuppressKeyPress = True
                End With
            Case Keys.Add

            Case Keys.Down
        End Select
    End Sub

    ''' <summary>
    ''' Clears the GL ID and account text in each selected account column of the current row and
    ''' saves at once. Only Cancel in the confirm box stops it.
    ''' </summary>
    Private Sub ButtonResetGL_Click(sender As System.Object, e As System.EventArgs) Handles ButtonResetGL.Click
        Try
            If MsgBox("Reset GL Code/Name?", MsgBoxStyle.OkCancel, Me.Text) = MsgBoxResult.Cancel Then Exit Sub
            ' Each column is checked separately, so every selected account cell in the row is
            ' cleared. If none is selected, nothing changes before the save.
            With DataGridViewAccount.CurrentRow
                If .Cells("account1").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project1_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account1") = DBNull.Value
                End If
                If .Cells("account2").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project2_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account2") = DBNull.Value
                End If
                If .Cells("account3").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project3_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account3") = DBNull.Value
                End If
                If .Cells("account4").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project4_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account4") = DBNull.Value
                End If
                If .Cells("account5").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project5_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account5") = DBNull.Value
                End If
                If .Cells("account6").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project6_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account6") = DBNull.Value
                End If
                If .Cells("account7").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project7_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account7") = DBNull.Value
                End If
                If .Cells("account8").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project8_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account8") = DBNull.Value
                End If
                If .Cells("account9").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project9_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account9") = DBNull.Value
                End If
                If .Cells("account10").Selected Then
                    CType(myBindingSource.Current, DataRowView).Row.Item("project10_idgl4") = DBNull.Value
                    CType(myBindingSource.Current, DataRowView).Row.Item("account10") = DBNull.Value
                End If
            End With
            ' update daataset
            myBindingSource.EndEdit()
            ' The cleared columns make the row Modified, so the UPDATE command writes nulls for
            ' those pairs.
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
