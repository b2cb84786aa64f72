' Lets an administrator pair Due From accounts of the current project (ProjectID) with Due To
' accounts of another project, stored as rows of the duefrom table. When the form is shown, it
' fills the project list and points myAdapter at this project's duefrom rows. A command builder is
' attached to myAdapter, and the grid is loaded. Add, Delete and Save change only the in-memory
' table, which reaches the database only when Save calls Update. After Update, Save reloads the
' table.
Imports MySql.Data.MySqlClient

''' <summary>
''' Due From/To: pairs a Due From account of the current project with the Due To account of
''' another project (duefrom), so that the consolidated statements can offset the two.
''' </summary>
Public Class frmDueFromSetup
    ''' <summary>
    ''' The select command is set in Shown, and the command builder attached there derives the
    ''' insert, update and delete commands from it, so Save depends on Shown having run.
    ''' </summary>
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Both pickers are created once and shown again on every Add.
    ''' </summary>
    Private fSelectGL_All As New frmSelectGL_All
    Private fSelectGL_PerProject As New frmSelectGL_All_PerProject

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmDueFromSetup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form paint before the queries run.
            Application.DoEvents()
            Dim projects As New DataTable
            Using adapter As New MySqlDataAdapter("SELECT idproject, project_name FROM project ORDER BY idproject", myConn)
                adapter.Fill(projects)
            End Using
            ComboBoxProjectTo.DataSource = projects
            ComboBoxProjectTo.ValueMember = "idproject"
            ComboBoxProjectTo.DisplayMember = "project_name"

            ' The select includes the key column idduefrom, which the command builder needs in
            ' order to generate update and delete commands.
            myAdapter.SelectCommand = New MySqlCommand("SELECT idduefrom, idproject, idgl4_duefrom, gl4_code_duefrom, gl4_name_duefrom, idgl4_dueto, gl4_code_dueto, gl4_name_dueto " & _
                "FROM duefrom WHERE idproject=@idproject ORDER BY gl4_code_duefrom", myConn)
            myAdapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
            ' The builder is never used directly. Constructing it attaches it to myAdapter, so
            ' Update can build its write commands.
            Dim builder As New MySqlCommandBuilder(myAdapter)
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub FillData()
        ' Clearing first makes Tables(0) the freshly filled table; without it, Fill would add rows
        ' to the existing table.
        myDataSet.Tables.Clear()
        myAdapter.Fill(myDataSet, "duefrom")
        myBindingSource.DataSource = myDataSet.Tables(0)
        With DataGridView1
            ' Columns are built by hand, so the id columns stay hidden. Clearing them keeps
            ' reloads from adding duplicate columns.
            .AutoGenerateColumns = False
            .Columns.Clear()
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "gl4_code_duefrom", .HeaderText = "Due From Code", .DataPropertyName = "gl4_code_duefrom", .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "gl4_name_duefrom", .HeaderText = "Due From Account", .DataPropertyName = "gl4_name_duefrom", .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "gl4_code_dueto", .HeaderText = "Due To Code", .DataPropertyName = "gl4_code_dueto", .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "gl4_name_dueto", .HeaderText = "Due To Account", .DataPropertyName = "gl4_name_dueto", .ReadOnly = True})
            .DataSource = myBindingSource
        End With
    End Sub

    ''' <summary>
    ''' Adds a pair: the Due From account of this project, then the Due To account of the project
    ''' chosen in Due To Project. One account cannot be paired with itself.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' Non-admins get no message; the click simply does nothing.
        If gbAdminStatus = False Then Exit Sub
        If ComboBoxProjectTo.SelectedValue Is Nothing Then
            MsgBox("Select the Due To project.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        fSelectGL_All.Text = "Select Due From Account"
        fSelectGL_All.LabelTitle.Text = fSelectGL_All.Text
        If fSelectGL_All.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The Due To picker is limited to the project chosen in the combo.
        fSelectGL_PerProject.project_id_pass = ComboBoxProjectTo.SelectedValue
        fSelectGL_PerProject.Text = "Select Due To Account"
        fSelectGL_PerProject.LabelTitle.Text = fSelectGL_PerProject.Text
        If fSelectGL_PerProject.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Comparing as strings matches ids held in different numeric types, e.g. 5 and 5L both
        ' become "5".
        If CStr(fSelectGL_All.Idgl4_return) = CStr(fSelectGL_PerProject.Idgl4_return) Then
            MsgBox("Due From and Due To cannot be the same account.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' idduefrom is left empty; the row is written to the database only on Save.
        Dim row As DataRow = myDataSet.Tables(0).NewRow
        row("idproject") = ProjectID
        row("idgl4_duefrom") = fSelectGL_All.Idgl4_return
        row("gl4_code_duefrom") = fSelectGL_All.gl4_code_return
        row("gl4_name_duefrom") = fSelectGL_All.gl4_name_return
        row("idgl4_dueto") = fSelectGL_PerProject.Idgl4_return
        row("gl4_code_dueto") = fSelectGL_PerProject.gl4_code_return
        row("gl4_name_dueto") = fSelectGL_PerProject.gl4_name_return
        myDataSet.Tables(0).Rows.Add(row)
        ' Selects the new row, which is last because the binding source has no sort.
        myBindingSource.MoveLast()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If gbAdminStatus = False Or myBindingSource.Current Is Nothing Then Exit Sub
        If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
            ' The deletion stays pending until Save.
            myBindingSource.RemoveCurrent()
        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If gbAdminStatus = False Then Exit Sub
        Try
            ' Commits any pending edit, so Update sends it along with additions and deletions. The
            ' reload then gives new rows their database ids. On failure, the table keeps its
            ' changes.
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
            FillData()
            MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

End Class
