' Maintains the undivided_profits table through an editable grid. Each row holds a title and ten
' account slots, and each slot belongs to one project. On Shown, the adapter built by
' CreateAdapterCommands_OtherAssets fills the grid through a binding source. The PROJECT table
' then supplies the header text and project ids for columns account1 to account10. Every change
' (cell edit, add, remove, GL pick or reset) is saved at once: EndEdit, then Update on the same
' adapter and the dataset's first table. The project arrays filled on Shown tie each account
' column to its project, and Select_GL passes that id to the picker dialog.
Imports MySql.Data.MySqlClient

Public Class frmUndividedProfitsSetup
    ''' <summary>
    ''' Gets its connection and timeout in Load. Shown later reuses it to read the PROJECT table.
    ''' </summary>
    Dim myCommand As New MySqlCommand
    ''' <summary>
    ''' Shared by every save path. It is replaced in Shown by the adapter that carries the insert,
    ''' update and delete commands.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Table 0 holds the undivided_profits rows bound to the grid. Every method that edits or saves
    ''' works on that table.
    ''' </summary>
    Dim myDataSet As New DataSet
    ''' <summary>
    ''' Receives the PROJECT rows used only to label columns and fill the project arrays.
    ''' </summary>
    Dim myTable As New DataTable
    Dim myBindingSource As New BindingSource

    ''' <summary>
    ''' Index i holds the name of the project shown over column account(i+1). There are ten slots,
    ''' indexes 0 to 9.
    ''' </summary>
    Dim Project_Name_Array(9) As String
    ''' <summary>
    ''' Index i holds the idproject for column account(i+1). Slots stay Nothing when there are fewer
    ''' than ten projects.
    ''' </summary>
    Dim Project_ID_Array(9) As String

    Dim loaded As Boolean = False
    ''' <summary>
    ''' Set in Load from GetAddRight. Together with gbAdminStatus it decides whether the editing
    ''' controls stay enabled.
    ''' </summary>
    Dim AddRight As Boolean = False


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridViewAccount)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Escape closes the form from anywhere. This requires the form to receive keys before its
    ''' controls do.
    ''' </summary>
    Private Sub frmLoanSetup_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Editing is allowed only for admins or for users with the chart-of-accounts add right.
        ' Everyone else gets a read-only grid and no add, remove, select or reset buttons.
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        If gbAdminStatus = False And AddRight = False Then
            DataGridViewAccount.ReadOnly = True
            ButtonAddTitle.Enabled = False
            ButtonRemove.Enabled = False
            ButtonSelectGL.Enabled = False
            ButtonResetGL.Enabled = False
        End If

        ' myConn is the shared connection. A timeout of 600 seconds allows slow queries before the
        ' driver gives up.
        myCommand.Connection = myConn
        myCommand.CommandTimeout = 600
    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the queries below block the UI thread.
            Application.DoEvents()
            ' The adapter must be created before FillData, which fills through it.
            myAdapter = CreateAdapterCommands_OtherAssets()
            ' Runs before the next lines replace the adapter's SelectCommand with the PROJECT
            ' query. Calling FillData after that point would fill from PROJECT instead of
            ' undivided_profits.
            FillData()

            myCommand.CommandText = "SELECT * FROM PROJECT ORDER BY idproject"
            myAdapter.SelectCommand = myCommand
            ' The adapter keeps its insert, update and delete commands. Only its select command
            ' now points at myCommand.
            myAdapter.Fill(myTable)
            If myTable.Rows.Count > 0 Then
                With myTable
                    ' Caps the loop at ten projects, taken in idproject order. Example: 12
                    ' projects label account1 to account10 with the first ten. With 3 projects,
                    ' account4 to account10 keep their designer headers.
                    For i = 0 To Math.Min(.Rows.Count, Project_ID_Array.Length) - 1
                        ' The fields are copied into String arrays, so a numeric idproject is
                        ' stored as text and converted back in Select_GL.
                        Project_Name_Array(i) = .Rows(i).Item("project_name")
                        Project_ID_Array(i) = .Rows(i).Item("idproject")
                        With DataGridViewAccount
                            ' Maps loop index i to column account(i+1). This is the same pairing
                            ' that Select_GL and ButtonResetGL_Click use.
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
                End With
            End If
        Catch ex As Exception
            ' Any failure in loading or labelling is only reported. The grid may then be empty or
            ' unlabelled.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to the first table the adapter returns. Every later edit indexes
    ''' myDataSet.Tables(0).
    ''' </summary>
    Private Sub FillData()
        Try
            ' Clearing first keeps the result as Tables(0), instead of adding a second table
            ' beside an old one on a repeat call.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet)

            ' The grid is bound through myBindingSource, so Position and Current in other methods
            ' refer to the grid's current row.
            myBindingSource.DataSource = myDataSet.Tables(0)

            DataGridViewAccount.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the adapter that both reads and saves the grid. Update picks INSERT for Added rows,
    ''' UPDATE for Modified rows and DELETE for Deleted rows. Each parameter's last argument names
    ''' the DataTable column its value is taken from.
    ''' </summary>
    Private Function CreateAdapterCommands_OtherAssets() As MySqlDataAdapter
        Dim myMySqlDataAdapter As New MySqlDataAdapter
        ' SELECT * brings in idundivided_profits. The UPDATE and DELETE commands need it as their
        ' key.
        myMySqlDataAdapter.SelectCommand = New MySqlCommand("SELECT * FROM undivided_profits ", myConn)
        myMySqlDataAdapter.UpdateCommand = New MySqlCommand("UPDATE undivided_profits SET " _
        & "undivided_profits_title=@undivided_profits_title, " _
        & "project1_idgl4=@project1_idgl4, project2_idgl4=@project2_idgl4, project3_idgl4=@project3_idgl4, project4_idgl4=@project4_idgl4, project5_idgl4=@project5_idgl4, project6_idgl4=@project6_idgl4, project7_idgl4=@project7_idgl4, project8_idgl4=@project8_idgl4, project9_idgl4=@project9_idgl4, project10_idgl4=@project10_idgl4, " _
        & "account1=@account1, account2=@account2, account3=@account3, account4=@account4, account5=@account5, account6=@account6, account7=@account7, account8=@account8, account9=@account9, account10=@account10 " _
        & "WHERE idundivided_profits=@idundivided_profits", myConn)
        ' Int16 with size 2 limits the key to the 16-bit range, -32768 to 32767. The same type is
        ' used for every project GL id.
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@idundivided_profits", MySqlDbType.Int16, 2, "idundivided_profits")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@undivided_profits_title", MySqlDbType.String, 100, "undivided_profits_title")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project1_idgl4", MySqlDbType.Int16, 2, "project1_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project2_idgl4", MySqlDbType.Int16, 2, "project2_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project3_idgl4", MySqlDbType.Int16, 2, "project3_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project4_idgl4", MySqlDbType.Int16, 2, "project4_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project5_idgl4", MySqlDbType.Int16, 2, "project5_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project6_idgl4", MySqlDbType.Int16, 2, "project6_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project7_idgl4", MySqlDbType.Int16, 2, "project7_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project8_idgl4", MySqlDbType.Int16, 2, "project8_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project9_idgl4", MySqlDbType.Int16, 2, "project9_idgl4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@project10_idgl4", MySqlDbType.Int16, 2, "project10_idgl4")
        ' The account columns hold the label text shown in the grid. The project(n)_idgl4 columns
        ' hold the matching GL id.
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account1", MySqlDbType.VarChar, 45, "account1")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account2", MySqlDbType.VarChar, 45, "account2")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account3", MySqlDbType.VarChar, 45, "account3")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account4", MySqlDbType.VarChar, 45, "account4")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account5", MySqlDbType.VarChar, 45, "account5")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account6", MySqlDbType.VarChar, 45, "account6")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account7", MySqlDbType.VarChar, 45, "account7")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account8", MySqlDbType.VarChar, 45, "account8")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account9", MySqlDbType.VarChar, 45, "account9")
        myMySqlDataAdapter.UpdateCommand.Parameters.Add("@account10", MySqlDbType.VarChar, 45, "account10")

        ' Uses MySQL's INSERT ... SET form. The key column is not sent, so the new row's id comes
        ' from the database and not from the DataTable.
        myMySqlDataAdapter.InsertCommand = New MySqlCommand("INSERT INTO undivided_profits SET " _
        & "undivided_profits_title=@undivided_profits_title," _
        & "project1_idgl4=@project1_idgl4,project2_idgl4=@project2_idgl4, project3_idgl4=@project3_idgl4, project4_idgl4=@project4_idgl4, project5_idgl4=@project5_idgl4, project6_idgl4=@project6_idgl4, project7_idgl4=@project7_idgl4, project8_idgl4=@project8_idgl4, project9_idgl4=@project9_idgl4, project10_idgl4=@project10_idgl4, " _
        & "account1=@account1, account2=@account2, account3=@account3, account4=@account4, account5=@account5, account6=@account6, account7=@account7, account8=@account8, account9=@account9, account10=@account10", myConn)
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@undivided_profits_title", MySqlDbType.VarChar, 100, "undivided_profits_title")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project1_idgl4", MySqlDbType.Int16, 2, "project1_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project2_idgl4", MySqlDbType.Int16, 2, "project2_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project3_idgl4", MySqlDbType.Int16, 2, "project3_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project4_idgl4", MySqlDbType.Int16, 2, "project4_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project5_idgl4", MySqlDbType.Int16, 2, "project5_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project6_idgl4", MySqlDbType.Int16, 2, "project6_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project7_idgl4", MySqlDbType.Int16, 2, "project7_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project8_idgl4", MySqlDbType.Int16, 2, "project8_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project9_idgl4", MySqlDbType.Int16, 2, "project9_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@project10_idgl4", MySqlDbType.Int16, 2, "project10_idgl4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account1", MySqlDbType.VarChar, 45, "account1")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account2", MySqlDbType.VarChar, 45, "account2")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account3", MySqlDbType.VarChar, 45, "account3")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account4", MySqlDbType.VarChar, 45, "account4")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account5", MySqlDbType.VarChar, 45, "account5")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account6", MySqlDbType.VarChar, 45, "account6")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account7", MySqlDbType.VarChar, 45, "account7")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account8", MySqlDbType.VarChar, 45, "account8")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account9", MySqlDbType.VarChar, 45, "account9")
        myMySqlDataAdapter.InsertCommand.Parameters.Add("@account10", MySqlDbType.VarChar, 45, "account10")


        ' Update runs this for rows removed through RemoveCurrent, matching on the row's key.
        myMySqlDataAdapter.DeleteCommand = New MySqlCommand("DELETE FROM undivided_profits WHERE idundivided_profits=@idundivided_profits", myConn)
        myMySqlDataAdapter.DeleteCommand.Parameters.Add("@idundivided_profits", MySqlDbType.Int16, 2, "idundivided_profits")
        Return myMySqlDataAdapter
    End Function

    ''' <summary>
    ''' Appends a blank row and saves it at once as an INSERT. The new row's id is then filled in
    ''' locally and saved a second time.
    ''' </summary>
    Private Sub Add_Other_Assets()
        Try
            Dim NewRow As DataRow
            NewRow = myDataSet.Tables(0).NewRow()
            ' The title is set to an empty string, so the INSERT carries a value for
            ' undivided_profits_title and not null.
            NewRow.Item("undivided_profits_title") = ""
            myDataSet.Tables(0).Rows.Add(NewRow)
            ' Validate and EndEdit commit any pending cell edit, so Update sees a finished row.
            Me.Validate()
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
            ' Moves the grid to the new row, which the binding source lists last.
            myBindingSource.MoveLast()
            DataGridViewAccount.Focus()

            'Update idundivided_profits column
            Dim FoundAt As Integer = myBindingSource.Find("idundivided_profits", DBNull.Value)
            If FoundAt >= 0 Then
                ' The value from GetLastID is written into the key column. This turns the row
                ' Modified, so the next Update sends an UPDATE keyed on that id.
                Dim idundivided_profits As String = GetLastID()
                ' FoundAt is a binding-source index used as a table row index. The two match only
                ' while the grid shows the table's rows in their stored order.
                myDataSet.Tables(0).Rows(FoundAt).Item("idundivided_profits") = idundivided_profits
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            ' The failed row was appended last, so MoveLast makes it Current before its state is
            ' checked.
            myBindingSource.MoveLast()
            ' Only a row whose INSERT was not saved is removed.
            If CType(myBindingSource.Current, DataRowView).Row.RowState = DataRowState.Added Then myBindingSource.RemoveCurrent()
            Me.Validate()
            myBindingSource.EndEdit()
        End Try
    End Sub

    Private Sub ButtonAddTitle_Click(sender As Object, e As EventArgs) Handles ButtonAddTitle.Click
        Add_Other_Assets()
    End Sub

    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click

        Try
            ' DefaultButton2 makes No the default answer, so pressing Enter cancels the removal.
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then
                Exit Sub
            End If

            With DataGridViewAccount
                ' With no rows, RemoveCurrent would have nothing to remove, so the save is
                ' skipped.
                If .Rows.Count > 0 Then
                    Me.Validate()
                    myBindingSource.EndEdit()
                    ' Marks the current row for deletion. Update then runs the DeleteCommand for
                    ' it, using the row's id.
                    myBindingSource.RemoveCurrent()
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves each cell edit to the database as soon as the cell is left, so no separate save step
    ''' exists.
    ''' </summary>
    Private Sub DataGridViewAccount_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAccount.CellEndEdit
        Try
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectGL_Click(sender As Object, e As EventArgs) Handles ButtonSelectGL.Click
        Select_GL()
    End Sub
    ''' <summary>
    ''' One dialog instance is kept for the life of the form. Its return properties hold whatever
    ''' the last OK selection set.
    ''' </summary>
    Dim fSelectGL_All As frmSelectGL_All_PerProject = New frmSelectGL_All_PerProject
    ''' <summary>
    ''' Finds which project the selected account cell belongs to and opens the GL picker for that
    ''' project. On OK it stores the chosen GL id and a code-name label in the matching pair of
    ''' columns, then saves.
    ''' </summary>
    Private Sub Select_GL()
        Try
            ' Stays 0 if no account cell in the current row is selected, for example when only the
            ' title cell is selected.
            Dim project_id As Integer = 0
            With DataGridViewAccount.CurrentRow
                ' The checks are separate Ifs, not ElseIf. If several account cells are selected,
                ' the last matching column decides the project.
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

            ' The project id must be set before ShowDialog so the picker can use it for that
            ' project.
            fSelectGL_All.project_id_pass = project_id
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim idgl2 As String = fSelectGL_All.Idgl4_return
                ' Builds the label as code, " - ", name, then keeps at most the first 100
                ' characters. Example: code 3100 and name Retained Earnings give "3100 - Retained
                ' Earnings".
                Dim name As String = Microsoft.VisualBasic.Left(fSelectGL_All.gl4_code_return & " - " & fSelectGL_All.gl4_name_return, 100)
                With DataGridViewAccount.CurrentRow
                    ' Every selected account cell in the current row gets the same GL id and
                    ' label.
                    If .Cells("account1").Selected = True Then
                        ' The row is found by the binding position used as a table index. This
                        ' matches only while the grid keeps the table's row order.
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project1_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account1") = name
                    End If
                    If .Cells("account2").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project2_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account2") = name
                    End If
                    If .Cells("account3").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project3_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account3") = name
                    End If
                    If .Cells("account4").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project4_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account4") = name
                    End If
                    If .Cells("account5").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project5_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account5") = name
                    End If
                    If .Cells("account6").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project6_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account6") = name
                    End If
                    If .Cells("account7").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project7_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account7") = name
                    End If
                    If .Cells("account8").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project8_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account8") = name
                    End If
                    If .Cells("account9").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project9_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account9") = name
                    End If
                    If .Cells("account10").Selected = True Then
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project10_idgl4") = idgl2
                        myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account10") = name
                    End If
                End With
                ' EndEdit then Update writes the changed columns with the UPDATE command, or with
                ' INSERT if the row was never saved.
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewAccount_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewAccount.KeyDown
        Select Case e.KeyCode
            ' Enter on the title cell returns before SuppressKeyPress, so the grid keeps its
            ' normal Enter behaviour there. On an account cell, Enter opens the picker, and the
            ' key is then swallowed so the grid does not move to the next row. While Select GL is
            ' off, Enter keeps the grid's normal behaviour on every cell.
            Case Keys.Enter
                ' Without a current row there are no cells to test, so Enter does nothing.
                If DataGridViewAccount.CurrentRow Is Nothing Then Exit Sub
                ' Enter is the Select GL button's key, so it does nothing while that button is off.
                If ButtonSelectGL.Enabled = False Then Exit Sub
                With DataGridViewAccount.CurrentRow
                    If .Cells("undivided_profits_title").Selected = True Then
                        Exit Sub
                    End If
                    ' Select_GL shows its own errors and saves on its own. This handler only
                    ' decides whether to call it.
                    Select_GL()
                End With
                e.SuppressKeyPress = True
            Case Keys.Add
            Case Keys.Down
        End Select
    End Sub

    ''' <summary>
    ''' Clears the GL id and label for every selected account cell in the current row, after an
    ''' OK/Cancel check, then saves.
    ''' </summary>
    Private Sub ButtonResetGL_Click(sender As Object, e As EventArgs) Handles ButtonResetGL.Click
        Try
            ' Only Cancel stops the reset. Closing the box some other way that returns a different
            ' result still goes ahead.
            If MsgBox("Reset GL Code/Name?", MsgBoxStyle.OkCancel, Me.Text) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            With DataGridViewAccount.CurrentRow
                If .Cells("account1").Selected = True Then
                    ' Both columns of the pair are set to DBNull, so the stored GL id and its
                    ' label are cleared together.
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project1_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account1") = DBNull.Value
                End If
                If .Cells("account2").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project2_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account2") = DBNull.Value
                End If
                If .Cells("account3").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project3_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account3") = DBNull.Value
                End If
                If .Cells("account4").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project4_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account4") = DBNull.Value
                End If
                If .Cells("account5").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project5_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account5") = DBNull.Value
                End If
                If .Cells("account6").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project6_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account6") = DBNull.Value
                End If
                If .Cells("account7").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project7_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account7") = DBNull.Value
                End If
                If .Cells("account8").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project8_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account8") = DBNull.Value
                End If
                If .Cells("account9").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project9_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account9") = DBNull.Value
                End If
                If .Cells("account10").Selected = True Then
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("project10_idgl4") = DBNull.Value
                    myDataSet.Tables(0).Rows(myBindingSource.Position).Item("account10") = DBNull.Value
                End If
            End With
            ' Commits the cleared values through the binding source before Update sends them to
            ' the database.
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
