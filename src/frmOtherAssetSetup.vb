''' <summary>
''' Maintains the other_assets table in an editable grid, where each row holds a title plus ten
''' pairs of a GL id and account text, one pair per project column. On Shown it builds an adapter
''' with SELECT, INSERT, UPDATE and DELETE commands and loads other_assets into a DataSet that the
''' grid reads through a BindingSource. It then reads the PROJECT rows to label the account1 to
''' account10 headers and to keep each project's id by column position. Cell edits, adding,
''' removing, choosing a GL and resetting a GL each end with EndEdit and an adapter Update on that
''' first table, so changes reach the database at once. Choosing a GL opens a shared selector form
''' with the selected column's project id and writes back the id and code-name text it returns.
''' </summary>
Public Class frmOtherAssetSetup
    ''' <summary>
    ''' Command for the PROJECT query in Shown; it gets its connection and timeout in Load, which
    ''' runs before Shown.
    ''' </summary>
    Private myCommand As New MySql.Data.MySqlClient.MySqlCommand
    ''' <summary>
    ''' Replaced in Shown by the adapter from CreateAdapterCommands_OtherAssets, whose Insert,
    ''' Update and Delete commands carry every save on this form; after the project query it also
    ''' holds that query as its SelectCommand.
    ''' </summary>
    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' Its first table holds the other_assets rows; the grid edits them through myBindingSource and
    ''' every Update call writes them back.
    ''' </summary>
    Private myDataSet As New DataSet
    ''' <summary>
    ''' Receives the PROJECT rows in Shown and is filled only there; Fill adds to any rows already
    ''' present.
    ''' </summary>
    Private myTable As New DataTable
    ''' <summary>
    ''' Sits between the grid and the first table. Its Position, and the index from Find, are also
    ''' used as row indexes into that table, so the code relies on the binding order matching the
    ''' table's row order.
    ''' </summary>
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' An upper bound of 9 gives ten slots: index n belongs to grid column account(n+1), and
    ''' entries past the number of projects stay Nothing.
    ''' </summary>
    Dim Project_Name_Array(9) As String
    ''' <summary>
    ''' Project ids as text, kept at the same index as the names, so Select_GL can pick the id of
    ''' the project that owns the selected account column.
    ''' </summary>
    Dim Project_ID_Array(9) As String
    Private loaded As Boolean = False
    ''' <summary>
    ''' Holds the result of GetAddRight for the chart of accounts entry; it is set and read only in
    ''' Load.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' One selector form, created with this form and reused by each Select_GL call. ShowDialog
    ''' hides it rather than disposing it, so it can be shown again, and its return values are read
    ''' after each OK.
    ''' </summary>
    Dim fSelectGL_All As New frmSelectGL_All_PerProject

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Runs after InitializeComponent, since the grid exists only once the designer code has
        ' built it.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccount)

    End Sub

    Private Sub BasicForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frmLoanSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

        End Select
    End Sub

    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Admins keep an editable grid whatever this right says. For others without it, cell
        ' editing in the grid and the add, remove, select and reset buttons are turned off.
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


        ' Load runs before Shown, so the project command already has its connection when Shown
        ' executes it. CommandTimeout counts seconds, so each query may take up to ten minutes.
        myCommand.Connection = myConn
        myCommand.CommandTimeout = 600


    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try
            ' Lets pending window messages run, so the form paints before the database queries
            ' block the UI thread.
            Application.DoEvents()
            ' Order matters here: the adapter must hold the other_assets commands before FillData
            ' runs, and FillData must run before the SelectCommand is swapped below.
            myAdapter = CreateAdapterCommands_OtherAssets()
            FillData()

            ' The project rows set both the column headers and the ids passed to the selector;
            ' ordering by idproject fixes which project maps to which accountN column.
            myCommand.CommandText = "SELECT * FROM PROJECT ORDER BY idproject"
            myAdapter.SelectCommand = myCommand
            ' myAdapter keeps its other_assets Insert, Update and Delete commands, and Update uses
            ' only those, so replacing SelectCommand here leaves later saves unchanged.
            myAdapter.Fill(myTable)

            With myTable
                If .Rows.Count > 0 Then
                    ' Caps the loop at ten slots. With 3 projects, x runs from 0 to 2: account1 to
                    ' account3 get project names and account4 to account10 keep their designer
                    ' headers. With 12 projects, only the first ten are used.
                    For x As Integer = 0 To Math.Min(.Rows.Count, Project_Name_Array.Length) - 1
                        Project_Name_Array(x) = .Rows(x).Item("project_name")
                        Project_ID_Array(x) = .Rows(x).Item("idproject")

                        Dim mydgv = DataGridViewAccount
                        ' Index x renames column "account" & (x + 1); for example, x = 0 renames
                        ' account1.
                        Select Case x
                            Case 0
                                mydgv.Columns("account1").HeaderText = Project_Name_Array(0)
                            Case 1
                                mydgv.Columns("account2").HeaderText = Project_Name_Array(1)
                            Case 2
                                mydgv.Columns("account3").HeaderText = Project_Name_Array(2)
                            Case 3
                                mydgv.Columns("account4").HeaderText = Project_Name_Array(3)
                            Case 4
                                mydgv.Columns("account5").HeaderText = Project_Name_Array(4)
                            Case 5
                                mydgv.Columns("account6").HeaderText = Project_Name_Array(5)
                            Case 6
                                mydgv.Columns("account7").HeaderText = Project_Name_Array(6)
                            Case 7
                                mydgv.Columns("account8").HeaderText = Project_Name_Array(7)
                            Case 8
                                mydgv.Columns("account9").HeaderText = Project_Name_Array(8)
                            Case 9
                                mydgv.Columns("account10").HeaderText = Project_Name_Array(9)

                        End Select

                    Next

                End If
            End With

        Catch ex As Exception
            ' A failure in the adapter setup, the other_assets load or the project read ends here.
            ' The steps after the failing one are skipped, so the headers may keep their designer
            ' text.
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Loads other_assets through myAdapter's SelectCommand and rebinds the grid. It is called only
    ''' from Shown, while myAdapter still selects from other_assets.
    ''' </summary>
    Private Sub FillData()

        ' Clearing the tables first makes Fill build a fresh table at index 0 instead of merging
        ' into an old one.
        Me.myDataSet.Tables.Clear()
        Me.myAdapter.Fill(Me.myDataSet)
        Me.myBindingSource.DataSource = Me.myDataSet.Tables(0)
        Me.DataGridViewAccount.DataSource = Me.myBindingSource

    End Sub

    ''' <summary>
    ''' Builds the adapter that the form saves through. Each parameter's last argument names the
    ''' DataTable column it reads, so Update sends INSERT for Added rows, UPDATE for Modified rows
    ''' and DELETE for Deleted rows, taking values from each row.
    ''' </summary>
    Private Function CreateAdapterCommands_OtherAssets() As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim adapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
        ' create the SELECT command.
        adapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand( _
        "SELECT * FROM other_assets " _
        , Module1.myConn)

        ' create the UPDATE command.
        adapter.UpdateCommand = New MySql.Data.MySqlClient.MySqlCommand( _
         "UPDATE other_assets " _
         + "SET other_assets_title=@other_assets_title, project1_idgl4=@project1_idgl4, project2_idgl4=@project2_idgl4, project3_idgl4=@project3_idgl4, project4_idgl4=@project4_idgl4, project5_idgl4=@project5_idgl4, project6_idgl4=@project6_idgl4, project7_idgl4=@project7_idgl4, project8_idgl4=@project8_idgl4, project9_idgl4=@project9_idgl4, project10_idgl4=@project10_idgl4, account1=@account1, account2=@account2, account3=@account3, account4=@account4, account5=@account5, account6=@account6, account7=@account7, account8=@account8, account9=@account9, account10=@account10 " _
         + "WHERE idother_assets=@idother_assets", Module1.myConn)

        ' Add the parameters for the UpdateCommand.

        'Basic Setup
        adapter.UpdateCommand.Parameters.Add("@idother_assets", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idother_assets")
        ' The UPDATE sets the title and all ten GL id and account pairs from the row's current
        ' values. Its WHERE clause matches on the row's idother_assets, so a row whose key is
        ' DBNull matches nothing.
        adapter.UpdateCommand.Parameters.Add("@other_assets_title", MySql.Data.MySqlClient.MySqlDbType.String, 100, "other_assets_title")
        adapter.UpdateCommand.Parameters.Add("@project1_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project1_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project2_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project2_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project3_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project3_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project4_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project4_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project5_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project5_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project6_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project6_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project7_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project7_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project8_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project8_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project9_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project9_idgl4")
        adapter.UpdateCommand.Parameters.Add("@project10_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project10_idgl4")
        adapter.UpdateCommand.Parameters.Add("@account1", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account1")
        adapter.UpdateCommand.Parameters.Add("@account2", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account2")
        adapter.UpdateCommand.Parameters.Add("@account3", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account3")
        adapter.UpdateCommand.Parameters.Add("@account4", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account4")
        adapter.UpdateCommand.Parameters.Add("@account5", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account5")
        adapter.UpdateCommand.Parameters.Add("@account6", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account6")
        adapter.UpdateCommand.Parameters.Add("@account7", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account7")
        adapter.UpdateCommand.Parameters.Add("@account8", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account8")
        adapter.UpdateCommand.Parameters.Add("@account9", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account9")
        adapter.UpdateCommand.Parameters.Add("@account10", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account10")

        ' The INSERT leaves idother_assets out, so the statement supplies no key; Add_Other_Assets
        ' fills the key into the in-memory row afterwards.
        adapter.InsertCommand = New MySql.Data.MySqlClient.MySqlCommand( _
            "INSERT INTO other_assets " _
            + "SET other_assets_title=@other_assets_title,project1_idgl4=@project1_idgl4,project2_idgl4=@project2_idgl4, project3_idgl4=@project3_idgl4, project4_idgl4=@project4_idgl4, project5_idgl4=@project5_idgl4, project6_idgl4=@project6_idgl4, project7_idgl4=@project7_idgl4, project8_idgl4=@project8_idgl4, project9_idgl4=@project9_idgl4, project10_idgl4=@project10_idgl4, account1=@account1, account2=@account2, account3=@account3, account4=@account4, account5=@account5, account6=@account6, account7=@account7, account8=@account8, account9=@account9, account10=@account10", Module1.myConn)

        adapter.InsertCommand.Parameters.Add("@other_assets_title", MySql.Data.MySqlClient.MySqlDbType.VarChar, 100, "other_assets_title")
        adapter.InsertCommand.Parameters.Add("@project1_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project1_idgl4")
        adapter.InsertCommand.Parameters.Add("@project2_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project2_idgl4")
        adapter.InsertCommand.Parameters.Add("@project3_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project3_idgl4")
        adapter.InsertCommand.Parameters.Add("@project4_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project4_idgl4")
        adapter.InsertCommand.Parameters.Add("@project5_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project5_idgl4")
        adapter.InsertCommand.Parameters.Add("@project6_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project6_idgl4")
        adapter.InsertCommand.Parameters.Add("@project7_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project7_idgl4")
        adapter.InsertCommand.Parameters.Add("@project8_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project8_idgl4")
        adapter.InsertCommand.Parameters.Add("@project9_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project9_idgl4")
        adapter.InsertCommand.Parameters.Add("@project10_idgl4", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "project10_idgl4")
        adapter.InsertCommand.Parameters.Add("@account1", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account1")
        adapter.InsertCommand.Parameters.Add("@account2", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account2")
        adapter.InsertCommand.Parameters.Add("@account3", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account3")
        adapter.InsertCommand.Parameters.Add("@account4", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account4")
        adapter.InsertCommand.Parameters.Add("@account5", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account5")
        adapter.InsertCommand.Parameters.Add("@account6", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account6")
        adapter.InsertCommand.Parameters.Add("@account7", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account7")
        adapter.InsertCommand.Parameters.Add("@account8", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account8")
        adapter.InsertCommand.Parameters.Add("@account9", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account9")
        adapter.InsertCommand.Parameters.Add("@account10", MySql.Data.MySqlClient.MySqlDbType.VarChar, 45, "account10")

        ' Sent for rows that RemoveCurrent in ButtonRemove_Click has marked Deleted, matched by
        ' key alone.
        adapter.DeleteCommand = New MySql.Data.MySqlClient.MySqlCommand( _
            "DELETE FROM other_assets " _
            + "WHERE idother_assets=@idother_assets", Module1.myConn)

        adapter.DeleteCommand.Parameters.Add( _
            "@idother_assets", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idother_assets")

        Return adapter

    End Function


    ''' <summary>
    ''' Adds a row with an empty title and saves it at once. It then gives the in-memory row its
    ''' key, so that later UPDATE and DELETE statements, which match on idother_assets, can reach
    ''' it.
    ''' </summary>
    Private Sub Add_Other_Assets()

        Try

            Dim myrow As DataRow = Me.myDataSet.Tables(0).NewRow
            ' The title gets an empty string, while every GL id and account column stays DBNull
            ' until the user sets it.
            myrow.Item("other_assets_title") = ""
            myDataSet.Tables(0).Rows.Add(myrow)
            ' Validate commits the grid's pending cell edit and EndEdit ends the binding's edit,
            ' both before the INSERT goes out.
            Me.Validate()
            Me.myBindingSource.EndEdit()
            ' Sends the new row through the INSERT command; on success the row is accepted and
            ' becomes Unchanged.
            Me.myAdapter.Update(Me.myDataSet.Tables(0))
            ' The new row is last in the binding as long as the binding has no sort of its own.
            myBindingSource.MoveLast()
            DataGridViewAccount.Focus()
            ' If the row's key is still DBNull after the INSERT, Find locates it and returns a
            ' binding index, which is used below as a table row index. When no row has a DBNull
            ' key, Find returns -1 and nothing more is done.
            Dim pos As Integer = myBindingSource.Find("idother_assets", DBNull.Value)
            If pos >= 0 Then
                Dim lastid As String = GetLastID() 'user defined function
                ' The row becomes Modified with the key from GetLastID. The next Update sends it
                ' through the UPDATE command, which matches on that key and writes back the row's
                ' other values unchanged.
                myDataSet.Tables(0).Rows(pos).Item("idother_assets") = lastid
                Me.myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
            End If

        Catch ex As Exception
            ' Any exception in the add steps lands here, with its own message. The last row is the
            ' one just added.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            myBindingSource.MoveLast()
            ' Only a row whose INSERT was not saved is removed.
            If CType(myBindingSource.Current, DataRowView).Row.RowState = DataRowState.Added Then myBindingSource.RemoveCurrent()
            ' No Update follows, so this path sends nothing to the server; a row whose INSERT
            ' already succeeded stays in the grid.
            Me.Validate()
            Me.myBindingSource.EndEdit()

        End Try

    End Sub

    Private Sub ButtonAddTitle_Click(sender As Object, e As EventArgs) Handles ButtonAddTitle.Click

        Add_Other_Assets()

    End Sub

    ''' <summary>
    ''' Removes the whole current row, with all ten GL and account pairs, and saves the deletion at
    ''' once.
    ''' </summary>
    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click

        Try

            ' DefaultButton2 makes No the default answer, so pressing Enter at the prompt cancels.
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        Me.Validate()
                        Me.myBindingSource.EndEdit()
                        ' RemoveCurrent deletes the row at the binding's current position, which
                        ' follows the grid's current row; a saved row is marked Deleted, and the
                        ' Update below sends the DELETE.
                        Me.myBindingSource.RemoveCurrent()
                        ' If the DELETE fails, the message shows and the row keeps its Deleted
                        ' state in the table, so the next Update from any action sends it again.
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves each cell edit as soon as the cell is left; the same Update also sends any other
    ''' pending change in the table.
    ''' </summary>
    Private Sub DataGridViewAccount_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAccount.CellEndEdit
        Try
            Me.myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectGL_Click(sender As Object, e As EventArgs) Handles ButtonSelectGL.Click
        Select_GL()
    End Sub

    ''' <summary>
    ''' Finds which project owns the selected account cell and asks the selector for a GL of that
    ''' project. It writes the chosen id and code-name text into that column's pair in the current
    ''' row, then saves.
    ''' </summary>
    Private Sub Select_GL()
        Try
            ' Stays 0 when no account cell of the current row is selected, for example with the
            ' title cell selected, and is then passed to the selector as 0.
            Dim project_id As Integer = 0
            With DataGridViewAccount.CurrentRow
                ' Every check runs, so when several account cells of the row are selected, the
                ' last one decides the project id; below, each selected account cell gets the same
                ' GL.
                If .Cells("account1").Selected = True Then
                    project_id = Project_ID_Array(0)
                End If
                If .Cells("account2").Selected = True Then
                    project_id = Project_ID_Array(1)
                End If
                If .Cells("account3").Selected = True Then
                    project_id = Project_ID_Array(2)
                End If
                If .Cells("account4").Selected = True Then
                    project_id = Project_ID_Array(3)
                End If
                If .Cells("account5").Selected = True Then
                    project_id = Project_ID_Array(4)
                End If
                If .Cells("account6").Selected = True Then
                    project_id = Project_ID_Array(5)
                End If
                If .Cells("account7").Selected = True Then
                    project_id = Project_ID_Array(6)
                End If
                If .Cells("account8").Selected = True Then
                    project_id = Project_ID_Array(7)
                End If
                If .Cells("account9").Selected = True Then
                    project_id = Project_ID_Array(8)
                End If
                If .Cells("account10").Selected = True Then
                    project_id = Project_ID_Array(9)
                End If
            End With

            ' The form instance keeps its values between calls, so project_id_pass is set again
            ' before each showing.
            fSelectGL_All.project_id_pass = project_id
            ' Only OK writes anything; any other result leaves the row and the database untouched.
            If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim idgl4 As String = fSelectGL_All.Idgl4_return
                ' Joins code and name as "code - name" and cuts the result to 100 characters; for
                ' example, code 1100 and name Cash give "1100 - Cash".
                Dim name_code As String = Strings.Left(fSelectGL_All.gl4_code_return & " - " & fSelectGL_All.gl4_name_return, 100)
                With DataGridViewAccount.CurrentRow
                    If .Cells("account1").Selected = True Then
                        ' Position indexes Tables(0).Rows directly, so this hits the current grid
                        ' row only while the binding keeps the table's own order. The id goes to
                        ' projectN_idgl4 and the text to accountN, for the same N.
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project1_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account1") = name_code


                    End If
                    If .Cells("account2").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project2_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account2") = name_code


                    End If
                    If .Cells("account3").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project3_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account3") = name_code


                    End If
                    If .Cells("account4").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project4_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account4") = name_code

                    End If
                    If .Cells("account5").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project5_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account5") = name_code

                    End If
                    If .Cells("account6").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project6_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account6") = name_code

                    End If
                    If .Cells("account7").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project7_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account7") = name_code
                    End If
                    If .Cells("account8").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project8_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account8") = name_code
                    End If
                    If .Cells("account9").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project9_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account9") = name_code
                    End If
                    If .Cells("account10").Selected = True Then
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project10_idgl4") = idgl4
                        myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account10") = name_code
                    End If

                End With

                ' Commits and saves the new values in one Update; if it fails, the row stays
                ' Modified and the next Update sends it again.
                Me.myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the title cell returns before SuppressKeyPress, so the grid's own Enter handling
    ''' still moves to the next row. On an account cell it opens the selector and suppresses the key
    ''' so the current cell stays put. While Select GL is off, Enter keeps the grid's own handling.
    ''' </summary>
    Private Sub DataGridViewAccount_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewAccount.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                ' With no current row there is no cell to check, so Enter is left to the grid.
                If DataGridViewAccount.CurrentRow Is Nothing Then Exit Sub
                ' Enter is the Select GL button's key, so it does nothing while that button is off.
                If ButtonSelectGL.Enabled = False Then Exit Sub
                With DataGridViewAccount.CurrentRow
                    If .Cells("other_assets_title").Selected = True Then
                        Exit Sub
                    Else
                        Select_GL()
                    End If

                End With
                e.SuppressKeyPress = True
            ' Add and Down have empty cases, so they get no handling here and go on to the grid's
            ' own processing.
            Case Keys.Add

            Case Keys.Down

        End Select

    End Sub

    ''' <summary>
    ''' After an OK, sets the GL id and the account text of each selected account cell in the
    ''' current row to DBNull, then saves.
    ''' </summary>
    Private Sub ButtonResetGL_Click(sender As Object, e As EventArgs) Handles ButtonResetGL.Click

        Try

            ' Closing the prompt also returns Cancel, so only OK goes on.
            If MsgBox("Reset GL Code/Name?", MsgBoxStyle.OkCancel, Me.Text) = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            ' With only the title cell selected, this click changes nothing, though the Update
            ' below still sends any other pending change in the table.
            With DataGridViewAccount.CurrentRow
                If .Cells("account1").Selected = True Then
                    ' Both columns of the pair are cleared together, so the id and the shown text
                    ' stay in step; the same Position-as-row-index rule as in Select_GL applies.
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project1_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account1") = DBNull.Value
                End If
                If .Cells("account2").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project2_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account2") = DBNull.Value
                End If
                If .Cells("account3").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project3_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account3") = DBNull.Value
                End If
                If .Cells("account4").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project4_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account4") = DBNull.Value
                End If
                If .Cells("account5").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project5_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account5") = DBNull.Value
                End If
                If .Cells("account6").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project6_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account6") = DBNull.Value
                End If
                If .Cells("account7").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project7_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account7") = DBNull.Value
                End If
                If .Cells("account8").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project8_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account8") = DBNull.Value
                End If
                If .Cells("account9").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project9_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account9") = DBNull.Value
                End If
                If .Cells("account10").Selected = True Then
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("project10_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(Me.myBindingSource.Position).Item("account10") = DBNull.Value
                End If

            End With
            Me.myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
