' Lets the user choose which gl4 account is stored as a project's cash_withdrawal setting, picked
' from a grid of accounts. Load reads the user's add right and shows the account currently
' returned by GetRevolvingFund. Shown builds the select adapter, and FillData then loads rows for
' ProjectID into myDataSet, which reaches the grid and the navigator through myBindingSource. The
' search box filters rows that are already loaded. Save, or a double-click on a row, writes that
' row's idgl4 into project_var. The delete, add and close-time save paths reuse the same adapter,
' dataset and binding source, so they rely on FillData having run first.
Imports MySql.Data.MySqlClient

Public Class frmWDInterface
  ''' <summary>
  ''' This adapter is replaced in Shown by the one from CreateAdapterCommands_GLSelect_All, and
  ''' every later Fill and Update goes through it.
  ''' </summary>
  Private myAdapter As New MySqlDataAdapter
  Private myDataSet As New DataSet
  Private myBindingSource As New BindingSource
  ''' <summary>
  ''' Stays False until Load sets it. Non-admin users need it to edit the grid, save or add rows.
  ''' </summary>
  Private AddRight As Boolean = False

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Public Sub New()
    InitializeComponent()
    Set_DataGridview_Properties5(DataGridView1)

    Dim colDebit, colCode, colName, colIdGl4, colIdProject As DataGridViewTextBoxColumn

    ' Columns are built in code, and each DataPropertyName must match a column of the select
    ' result. Only Code and Account Title are visible; the id and debit columns are hidden but can
    ' still be read by name, as ButtonSave does with idgl4.
    With DataGridView1
      'Initialize DataGridView
      colIdProject = New DataGridViewTextBoxColumn
      colIdGl4 = New DataGridViewTextBoxColumn
      colCode = New DataGridViewTextBoxColumn
      colName = New DataGridViewTextBoxColumn
      colDebit = New DataGridViewTextBoxColumn

      With colIdProject
        .DataPropertyName = "idproject"
        .HeaderText = "idproject"
        .Name = "idproject"
        .Visible = False
      End With

      With colDebit
        .DataPropertyName = "debit"
        .HeaderText = "debit"
        .Name = "debit"
        .Visible = False
      End With

      With colIdGl4
        .DataPropertyName = "idgl4"
        .HeaderText = "idgl4"
        .Name = "idgl4"
        .Visible = False
      End With

      With colCode
        .DataPropertyName = "gl4_code"
        .HeaderText = "Code"
        .Name = "gl4_code"
        .SortMode = DataGridViewColumnSortMode.NotSortable
        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        .ReadOnly = True
      End With

      With colName
        .DataPropertyName = "gl4_name"
        .HeaderText = "Account Title"
        .Name = "gl4_name"
        .SortMode = DataGridViewColumnSortMode.NotSortable
        .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        .ReadOnly = True
      End With

      .Columns.Add(colIdProject)
      .Columns.Add(colIdGl4)
      .Columns.Add(colCode)
      .Columns.Add(colName)
      .Columns.Add(colDebit)
    End With
  End Sub

  Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    CheckforChanges()
  End Sub

  Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Keys.Divide is the numeric keypad slash, used as a shortcut to the search box.
    If e.KeyCode = Keys.Divide Then
      ToolStripTextBoxSearch.Focus()
    End If
  End Sub

  Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    AddRight = GetAddRight(gsUserID, "TRANSACTION-SAVINGS WITHDRAWAL")

    ' Admins always keep an editable grid. A non-admin without AddRight gets a read-only grid.
    If gbAdminStatus = False Then
      If AddRight = True Then
      Else
        DataGridView1.ReadOnly = True
      End If
    End If

    ' set cash on hand display
    Dim ActiveWDF = GetRevolvingFund()
    TextBoxCOHCode.Text = ActiveWDF.gl4_code
    TextBoxCOHAccountName.Text = ActiveWDF.gl4_name
  End Sub

  Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    Try
      ' DoEvents lets the form finish painting before the query blocks the UI thread.
      Application.DoEvents()

      myAdapter = CreateAdapterCommands_GLSelect_All()
      FillData()

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub FillData()
    'Filling Data of DataGRidView
    Try
      ' Clearing first ensures Tables(0) holds only this query's rows. Otherwise Fill would merge
      ' them into the previous "table".
      myDataSet.Tables.Clear()

      myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
      ' The search text is wrapped in percent signs, so an empty box gives "%%" and a box holding
      ' "10" gives "%10%".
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
    'Delete Data in the DataGRidview
    Try
      ' Only admins may delete. RemoveCurrent marks the row deleted, and Update then sends that
      ' deletion through the adapter.
      If gbAdminStatus = False Then
        Exit Sub
      End If

      If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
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
    'CHECK FOR UNSAVED CHANGES
    Try
      ' Validate commits any open cell edit and EndEdit commits the current row, so HasChanges
      ' sees edits the user has not yet left. The close is never cancelled, so the form closes
      ' even if the save below fails.
      Me.Validate()
      myBindingSource.EndEdit()

      If myDataSet.HasChanges() Then
        If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
          myAdapter.Update(myDataSet.Tables(0))
          MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
        End If

      End If

    Catch ex As Exception
      ' Error messages are matched by substring to show friendlier text. For example, a message
      ' containing "Duplicate" becomes "Duplicate entry".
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
    ' The function returns False only when an exception is caught. An empty grid or a dataset with
    ' no changes still counts as success.
    SaveDataTable = False

    Try
      Me.Cursor = Cursors.WaitCursor
      Application.DoEvents()

      If DataGridView1.Rows.Count > 0 Then 'IF GRID NOT EMPTY

        Me.Validate()
        myBindingSource.EndEdit()

        If myDataSet.HasChanges Then
          myAdapter.Update(myDataSet.Tables(0))

          ' After the first Update, a row whose idproject is still DBNull is taken as the one just
          ' inserted. It gets GetLastID's value and is then written again by a second Update.
          Dim index As Integer = myBindingSource.Find("idproject", DBNull.Value)

          If index >= 0 Then
            Dim lastid = GetLastID()
            DataGridView1.Rows(index).Cells("idproject").Value = lastid
            myBindingSource.EndEdit()

            myAdapter.Update(myDataSet.Tables(0))
          End If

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
      Me.Cursor = Cursors.Default
    End Try
  End Function

  Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
    Dim mycmd As New MySqlCommand
    Dim idcoh As String

    Try
      ' A non-admin without AddRight leaves without touching anything. Admins always pass.
      If gbAdminStatus = False Then
        If AddRight = True Then
        Else
          Exit Sub
        End If
      End If

      If DataGridView1.Rows.Count > 0 Then 'IF GRID NOT EMPTY

        'assign values to textboxes
        idcoh = CStr(DataGridView1.CurrentRow.Cells("idgl4").Value)
        ' The text boxes are updated before the UPDATE runs, so they show the new account even if
        ' the query then fails.
        TextBoxCOHCode.Text = CStr(DataGridView1.CurrentRow.Cells("gl4_code").Value)
        TextBoxCOHAccountName.Text = CStr(DataGridView1.CurrentRow.Cells("gl4_name").Value)

        'DO THE UPDATE
        mycmd.Connection = myConn
        mycmd.CommandText = "UPDATE project_var" _
          & " SET cash_withdrawal=@cash_withdrawal" _
          & " WHERE idproject=@idproject"
        mycmd.Parameters.AddWithValue("@cash_withdrawal", idcoh)
        mycmd.Parameters.AddWithValue("@idproject", ProjectID)

        mycmd.ExecuteNonQuery()
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    Finally
      mycmd.Dispose()

      DataGridView1.Focus()
    End Try
  End Sub

  Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    AddNewRecord()
  End Sub

  Private Sub AddNewRecord()
    'Add Record in the datagridview
    Try
      If gbAdminStatus = False Then
        If AddRight = True Then
        Else
          Exit Sub
        End If
      End If

      'SAVE THE DATA TABLE
      If SaveDataTable() = False Then Exit Sub

      ' The filter is cleared so the new row is not hidden by the current search and MoveLast
      ' lands on it.
      myBindingSource.Filter = "" 'Clear filter

      Dim myrow As DataRow = myDataSet.Tables(0).NewRow

      myrow("project_name") = DBNull.Value
      myrow("forward_balance_date") = GetServerDate()
      myrow("forward_lock") = False
      myrow("date_entered") = GetServerDate()
      myrow("closed") = False
      myrow("date_closed") = DBNull.Value
      myrow("idusers") = gsUserID

      myDataSet.Tables(0).Rows.Add(myrow)
      myBindingSource.MoveLast()

      DataGridView1.Focus()

      DataGridView1.CurrentCell = DataGridView1.Item("project_name", DataGridView1.CurrentRow.Index) 'SET THE SELECTED CELL

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub


  Private Sub ToolStripTextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
    Dim mysearchtext As String = Trim(ToolStripTextBoxSearch.Text).Replace("'", "''")
    mysearchtext = EscapeLikeValue(mysearchtext)
    ' This filters the rows already loaded; typing "cash" keeps rows whose code or title contains
    ' "cash", without a new query. Single quotes are doubled, and *, %, [ and ] are put in brackets
    ' so they match as plain text.
    myBindingSource.Filter = "gl4_code LIKE '%" & Trim(mysearchtext) & "%' OR gl4_name LIKE '%" & Trim(mysearchtext) & "%'"
  End Sub

  Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
    ' A double-click runs the same permission check and update as the Save button.
    ButtonSave.PerformClick()
  End Sub
End Class
