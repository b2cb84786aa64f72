' Loads the statement titles and the current project's account-to-title rows into two data sets,
' binds each to its grid through a binding source, and writes both back through adapters whose
' commands come from command builders. The Shown handler sets up the adapters once and then calls
' FillData, which runs again after every successful save, so both grids are rebuilt from the
' database each time. Accounts point to titles by idconsolidated, which fixes the order in which
' SaveData writes. The add, delete and save buttons do nothing unless gbAdminStatus is set.
Imports MySql.Data.MySqlClient

''' <summary>
''' Consolidated Setup: the titles of the consolidated statements (consolidated: level, title,
''' order) and, for the current project, which title each GL account is reported under
''' (consolidated_detail). The consolidated reports (frmReportFCSheet2/3, frmReportIncomeSheet2/3)
''' read both.
''' </summary>
Public Class frmConsolidatedSetup
    Private myAdapterTitle As New MySqlDataAdapter
    Private myAdapterDetail As New MySqlDataAdapter
    Private myDataSetTitle As New DataSet
    Private myDataSetDetail As New DataSet
    Private myBindingSourceTitle As New BindingSource
    Private myBindingSourceDetail As New BindingSource
    ''' <summary>
    ''' One selection dialog is kept for the life of the form and reused by each Add Account click;
    ''' its return properties are read only after ShowDialog returns OK.
    ''' </summary>
    Private fSelectGL_All As New frmSelectGL_All
    ''' <summary>
    ''' This is the lookup list for the Level combo column, and FillData replaces it on each call.
    ''' </summary>
    Private levels As New DataTable

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmConsolidatedSetup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapterTitle.SelectCommand = New MySqlCommand("SELECT idconsolidated, idconsolidated_level1, consolidated_title, title_order FROM consolidated ORDER BY idconsolidated_level1, title_order", myConn)
            ' The builder derives the insert, update and delete commands from the select, which
            ' includes the key column idconsolidated.
            Dim builderTitle As New MySqlCommandBuilder(myAdapterTitle)
            myAdapterDetail.SelectCommand = New MySqlCommand("SELECT idconsolidated_detail, idconsolidated, idproject, idgl4, gl4_code, gl4_name FROM consolidated_detail WHERE idproject=@idproject ORDER BY gl4_code", myConn)
            ' The project filter is bound once here, so the detail rows are those of the ProjectID
            ' current when the form is shown.
            myAdapterDetail.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
            Dim builderDetail As New MySqlCommandBuilder(myAdapterDetail)
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub FillData()
        ' Clearing the tables makes Fill create fresh ones, so a refill after saving drops the old
        ' rows and their row states instead of merging into them.
        myDataSetTitle.Tables.Clear()
        myAdapterTitle.Fill(myDataSetTitle, "consolidated")
        myBindingSourceTitle.DataSource = myDataSetTitle.Tables(0)
        myDataSetDetail.Tables.Clear()
        myAdapterDetail.Fill(myDataSetDetail, "consolidated_detail")
        myBindingSourceDetail.DataSource = myDataSetDetail.Tables(0)

        levels = New DataTable
        Using adapter As New MySqlDataAdapter("SELECT idconsolidated_level1, gl1_name FROM consolidated_level1 ORDER BY idconsolidated_level1", myConn)
            adapter.Fill(levels)
        End Using

        With DataGridViewTitle
            .AutoGenerateColumns = False
            ' FillData runs again after each save, so without clearing, every column would be
            ' added a second time.
            .Columns.Clear()
            Dim level As New DataGridViewComboBoxColumn With {.Name = "idconsolidated_level1", .HeaderText = "Level", .DataPropertyName = "idconsolidated_level1", _
                .DataSource = levels, .ValueMember = "idconsolidated_level1", .DisplayMember = "gl1_name"}
            .Columns.Add(level)
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "consolidated_title", .HeaderText = "Title", .DataPropertyName = "consolidated_title"})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "title_order", .HeaderText = "Order", .DataPropertyName = "title_order"})
            .DataSource = myBindingSourceTitle
        End With

        With DataGridViewDetail
            .AutoGenerateColumns = False
            .Columns.Clear()
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "gl4_code", .HeaderText = "Code", .DataPropertyName = "gl4_code", .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "gl4_name", .HeaderText = "Account", .DataPropertyName = "gl4_name", .ReadOnly = True})
            ' The combo reads the title table itself, so a title renamed in the upper grid shows
            ' its new name here at once. A value with no matching title raises DataError, which
            ' DataGridView_DataError absorbs.
            Dim titles As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn With {.Name = "idconsolidated", .HeaderText = "Consolidated Title", .DataPropertyName = "idconsolidated", _
                .DataSource = myDataSetTitle.Tables(0), .ValueMember = "idconsolidated", .DisplayMember = "consolidated_title"}
            .Columns.Add(titles)
            .DataSource = myBindingSourceDetail
        End With
    End Sub

    Private Sub ButtonAddTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddTitle.Click
        If gbAdminStatus = False Then Exit Sub
        Dim row As DataRow = myDataSetTitle.Tables(0).NewRow
        ' The first level (ASSETS), with the type the Level list holds.
        If levels.Rows.Count > 0 Then row("idconsolidated_level1") = levels.Rows(0)("idconsolidated_level1")
        row("consolidated_title") = ""
        ' Rows.Count includes rows marked deleted but not yet saved. Example: 5 rows give the new
        ' title order 6.
        row("title_order") = myDataSetTitle.Tables(0).Rows.Count + 1
        myDataSetTitle.Tables(0).Rows.Add(row)
        myBindingSourceTitle.MoveLast()
        DataGridViewTitle.Focus()
    End Sub

    ''' <summary>
    ''' Adds a GL account of the project under the title selected in the upper grid (titles must
    ''' be saved first, so that they have their id).
    ''' </summary>
    Private Sub ButtonAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddAccount.Click
        If gbAdminStatus = False Then Exit Sub
        ' A title added in this session has a DBNull id until it is saved and FillData reloads it
        ' with the id from the server.
        If DataGridViewTitle.CurrentRow Is Nothing OrElse IsDBNull(CType(myBindingSourceTitle.Current, DataRowView)("idconsolidated")) Then
            MsgBox("Select a saved title first.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim row As DataRow = myDataSetDetail.Tables(0).NewRow
            ' The id is copied as a value, so the account row stays under this title even if
            ' another title is selected later.
            row("idconsolidated") = CType(myBindingSourceTitle.Current, DataRowView)("idconsolidated")
            row("idproject") = ProjectID
            row("idgl4") = fSelectGL_All.Idgl4_return
            row("gl4_code") = fSelectGL_All.gl4_code_return
            row("gl4_name") = fSelectGL_All.gl4_name_return
            myDataSetDetail.Tables(0).Rows.Add(row)
            myBindingSourceDetail.MoveLast()
        End If
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If gbAdminStatus = False Then Exit Sub
        ' The title grid is chosen only while it contains focus; otherwise the current account row
        ' is removed. RemoveCurrent only marks the row, and nothing reaches the database until
        ' Save.
        Dim source As BindingSource = If(DataGridViewTitle.ContainsFocus, myBindingSourceTitle, myBindingSourceDetail)
        If source.Current Is Nothing Then Exit Sub
        If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
            source.RemoveCurrent()
        End If
    End Sub

    Public Function SaveData() As Boolean
        Try
            ' Validate commits the cell being edited, and EndEdit pushes the row into the table,
            ' before the checks and updates read the tables.
            Me.Validate()
            myBindingSourceTitle.EndEdit()
            myBindingSourceDetail.EndEdit()
            For Each row As DataRow In myDataSetTitle.Tables(0).Rows
                ' Appending "" turns DBNull into an empty string, so null titles are rejected too.
                ' Deleted rows are skipped because their fields can't be read.
                If row.RowState <> DataRowState.Deleted AndAlso Trim(row("consolidated_title") & "") = "" Then
                    MsgBox("Title cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If
            Next
            ' Accounts are removed before their titles, and titles are added before their accounts.
            myAdapterDetail.Update(myDataSetDetail.Tables(0).Select("", "", DataViewRowState.Deleted))
            myAdapterTitle.Update(myDataSetTitle.Tables(0))
            myAdapterDetail.Update(myDataSetDetail.Tables(0))
            ' The refill brings back the ids assigned by the server and discards the row states
            ' left by Update.
            FillData()
            Return True
        Catch ex As Exception
            ' The pattern matches any message that contains "Duplicate", such as the server's
            ' error for a repeated unique key.
            If ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            End If
            Return False
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If gbAdminStatus = False Then Exit Sub
        If SaveData() Then MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridViewTitle.DataError, DataGridViewDetail.DataError
        ' Setting ThrowException to False stops the grid from raising the exception for a cell
        ' value it cannot show or parse, such as a combo value that is not in its list. No message
        ' is shown.
        e.ThrowException = False
    End Sub

End Class
