' Lets the user pick which general-ledger account serves as the project's cash-on-hand account. On
' load the form reads the user's rights and shows the account currently stored. Once the form is
' shown, it fills a grid with the project's GL rows through one adapter, dataset and binding
' source, which every later method shares. The search box filters those rows in memory. Saving, by
' button or double-click, writes the selected row's idgl4 into project_var and refreshes the two
' text boxes.
Imports MySql.Data.MySqlClient

Public Class frmCOHInterface
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Set on load from the user's rights for "TRANSACTION-CASH COLLECTION". Together with
    ''' gbAdminStatus it gates saving, adding and grid editing.
    ''' </summary>
    Private AddRight As Boolean = False

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView1)
        ' Columns are bound by DataPropertyName. The hidden idgl4 column is still read when
        ' saving, and idproject is searched in SaveDataTable.
        With DataGridView1
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "idproject", .HeaderText = "idproject", .Name = "idproject", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "idgl4", .HeaderText = "idgl4", .Name = "idgl4", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "gl4_code", .HeaderText = "Code", .Name = "gl4_code", _
                                                            .SortMode = DataGridViewColumnSortMode.NotSortable, _
                                                            .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells, _
                                                            .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "gl4_name", .HeaderText = "Account Title", .Name = "gl4_name", _
                                                            .SortMode = DataGridViewColumnSortMode.NotSortable, _
                                                            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill, _
                                                            .ReadOnly = True})
            .Columns.Add(New DataGridViewCheckBoxColumn With {.DataPropertyName = "debit", .HeaderText = "Debit", .Name = "debit", _
                                                            .SortMode = DataGridViewColumnSortMode.NotSortable, _
                                                            .ReadOnly = True})
        End With
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Nothing here sets e.Cancel, so the form closes even if the user declines to save or the
        ' update fails.
        Call CheckforChanges()
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The keypad slash key jumps to the search box.
        If e.KeyCode = Keys.Divide Then ToolStripTextBoxSearch.Focus()
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH COLLECTION")
        ' The grid becomes read-only only when the user is neither an admin nor holds the add
        ' right.
        If Not gbAdminStatus And Not AddRight Then
            DataGridView1.ReadOnly = True
        End If

        ' Shows the currently stored cash-on-hand account before the grid is filled.
        Dim ginfo As GL_INFO = GetCashOnHand()
        TextBoxCOHCode.Text = ginfo.gl4_code
        TextBoxCOHAccountName.Text = ginfo.gl4_name

        DataGridView1.Dock = DockStyle.Fill

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            ' Lets the form finish painting before the query runs.
            Application.DoEvents()

            myAdapter = CreateAdapterCommands_GLSelect_All()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first makes each call replace the data instead of appending, so Tables(0)
            ' is the freshly filled table.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The trimmed search text is wrapped for a server-side LIKE, so "11" becomes "%11%".
            ' Empty text gives "%%", which matches every code.
            myAdapter.SelectCommand.Parameters("@gl4_code").Value = "%" & Trim(ToolStripTextBoxSearch.Text) & "%"
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Deleting needs admin status; the add right alone is not enough.
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent only marks the row deleted in the dataset. The following Update
                ' sends the delete to the server.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStritextSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged
    End Sub

    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit push any pending cell edit into the dataset, so HasChanges can
            ' see it.
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges Then
                Select Case MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                    Case MsgBoxResult.Yes
                        myAdapter.Update(myDataSet.Tables(0))
                        MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                    Case Else
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            ' The exception text is matched by substring to show a shorter message. Any other
            ' error shows its own text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Function SaveDataTable() As Boolean
        Dim ret_val As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor

            Application.DoEvents()

            ' With no rows there is nothing to commit, and the function still reports success.
            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    'workaround for new insert. get highest id based "keys"
                    Dim rowIndex As Integer = myBindingSource.Find("idproject", DBNull.Value)
                    If rowIndex >= 0 Then
                        Dim new_id As String = GetLastID()
                        DataGridView1.Rows(rowIndex).Cells("idproject").Value = new_id
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If

            ' Reached whenever no exception occurred, including when nothing changed. False
            ' therefore means an error was already reported.
            ret_val = True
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
            Me.Cursor = Cursors.Default
        End Try
        Return ret_val
    End Function


    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim myCmd As New MySqlCommand
        Try
            ' Saving needs admin status or the add right.
            If (gbAdminStatus = False And AddRight = False) Then Exit Sub

            If DataGridView1.Rows.Count > 0 Then
                ' The current row's hidden idgl4 becomes the project's cash_on_hand value. The
                ' text boxes are updated before the query, so they show the new choice even if the
                ' update then fails.
                Dim gl4 As String = DataGridView1.CurrentRow.Cells("idgl4").Value
                TextBoxCOHCode.Text = DataGridView1.CurrentRow.Cells("gl4_code").Value
                TextBoxCOHAccountName.Text = DataGridView1.CurrentRow.Cells("gl4_name").Value

                myCmd.Connection = myConn

                myCmd.CommandText = "UPDATE project_var " & _
                                    "SET cash_on_hand=@cash_on_hand " & _
                                    "WHERE idproject=@idproject"
                ' Values go in as parameters, so the account id never enters the SQL text.
                myCmd.Parameters.AddWithValue("@cash_on_hand", gl4)
                myCmd.Parameters.AddWithValue("@idproject", ProjectID)
                myCmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command is disposed and focus returns to the grid whether or not the update
            ' succeeded.
            myCmd.Dispose()
            DataGridView1.Focus()
        End Try
    End Sub


    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub

    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' Pending edits are committed first. If that reports an error, no row is added.
            If SaveDataTable() = False Then Return   'check existing entry before adding new one

            ' The filter is cleared so the new row cannot be hidden and MoveLast reaches it.
            myBindingSource.Filter = ""
            Dim NewRow As DataRow = myDataSet.Tables(0).NewRow
            NewRow("project_name") = DBNull.Value
            ' Both dates come from GetServerDate rather than the local clock.
            NewRow("forward_balance_date") = GetServerDate()
            NewRow("forward_lock") = False
            NewRow("date_entered") = GetServerDate()
            NewRow("closed") = False
            NewRow("date_closed") = DBNull.Value
            NewRow("idusers") = gsUserID

            myDataSet.Tables(0).Rows.Add(NewRow)
            myBindingSource.MoveLast()
            DataGridView1.Focus()
            ' The selection moves to the project_name cell of the row that MoveLast made current.
            DataGridView1.CurrentCell = DataGridView1("project_name", DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripTextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        Dim str As String = Trim(ToolStripTextBoxSearch.Text)
        ' Quotes are doubled and EscapeLikeValue is applied, so the typed text stays literal
        ' inside the filter expression; O'Neil becomes O''Neil. The filter matches code or name in
        ' memory and does not query the server again.
        str = str.Replace("'", "''")
        str = EscapeLikeValue(str)
        myBindingSource.Filter = "gl4_code LIKE '%" & Trim(str) & "%' OR gl4_name LIKE '%" & Trim(str) & "%'"
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' Double-clicking a row acts exactly like pressing Save.
        ButtonSave.PerformClick()
    End Sub
End Class
