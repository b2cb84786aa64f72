' Lists the gl2 rows whose code or name contains the search text, ordered by code, and hands the
' chosen one back. It does so through properties named like frmSelectGL's, so callers read it the
' same way. Each time the dialog becomes visible, it rebuilds the command, fills the grid and
' focuses the search box with its text selected. Each later edit of the search text refills the
' grid. Select, a double-click on a row or Enter in the grid copies the current row into the
' protected fields and closes with OK.
Imports MySql.Data.MySqlClient

''' <summary>
''' Picker of the 2nd level accounts (gl2) of the chart of accounts; the chosen one comes back
''' as Idgl4_return (its idgl2) and gl4_name_return, the names the chart of accounts reads.
''' </summary>
Public Class frmSelectGL_2ndLevel
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' These hold gl2 values despite their names: idgl4 gets idgl2, gl4_code gets gl2_code,
    ''' gl4_name gets gl2_name. Only ButtonSelect_Click writes them, so after Cancel they keep the
    ''' previous choice.
    ''' </summary>
    Protected idgl4 As Object
    Protected gl4_code As Object
    Protected gl4_name As Object

    Public ReadOnly Property Idgl4_return() As Object
        Get
            Return idgl4
        End Get
    End Property
    Public ReadOnly Property gl4_code_return() As Object
        Get
            Return gl4_code
        End Get
    End Property
    Public ReadOnly Property gl4_name_return() As Object
        Get
            Return gl4_name
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectGL_2ndLevel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectGL_2ndLevel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            ' Lets pending window messages run, so the dialog paints before the query.
            Application.DoEvents()
            ' Replaces the field-initialised adapter, whose SelectCommand is Nothing, the case
            ' TextBoxSearch_TextChanged skips.
            myAdapter = CreateAdapterCommands_Select()
            FillData()
            TextBoxSearch.Focus()
            TextBoxSearch.SelectAll()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function CreateAdapterCommands_Select() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter
        ' No project condition: every gl2 row matching the search is listed.
        adapter.SelectCommand = New MySqlCommand("SELECT idgl2, gl2_code, gl2_name FROM gl2 WHERE (gl2_code LIKE @search OR gl2_name LIKE @search) ORDER BY gl2_code", myConn)
        adapter.SelectCommand.Parameters.Add("@search", MySqlDbType.VarChar)
        Return adapter
    End Function

    Private Sub FillData()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes Fill build a fresh table with only this search's rows.
            myDataSet.Tables.Clear()
            ' Contains match on code or name after trimming: typing asset becomes %asset%. A blank
            ' box becomes %%, which lists every row with a non-NULL code or name.
            myAdapter.SelectCommand.Parameters("@search").Value = "%" & Trim(TextBoxSearch.Text) & "%"
            myAdapter.Fill(myDataSet, "list")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            ' Select is enabled only when this search found rows.
            ButtonSelect.Enabled = myDataSet.Tables(0).Rows.Count > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        If myAdapter.SelectCommand Is Nothing Then Exit Sub
        FillData()
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' With no rows there is nothing to hand back, and the caller sees Cancel.
        If DataGridView.CurrentRow Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        With DataGridView.CurrentRow
            ' Reads the grid's gl2 columns by their names (ending in 1) into the gl4-named fields.
            idgl4 = .Cells("idgl21").Value
            gl4_code = .Cells("gl2_code1").Value
            gl4_name = .Cells("gl2_name1").Value
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' RowIndex is -1 for a header double-click, which must not select.
        If e.RowIndex >= 0 Then ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid's own Enter behaviour, so Enter selects the current row
            ' instead of moving down.
            e.Handled = True
            ButtonSelect.PerformClick()
        End If
    End Sub

End Class
