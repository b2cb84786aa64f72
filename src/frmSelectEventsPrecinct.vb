' Lists the events_precinct rows whose precinct name contains the search text, in alphabetical
' order, and returns the chosen row's id and name. Each time the dialog becomes visible, it
' rebuilds the command, fills the grid and focuses the search box with its text selected. Each
' later edit of the search text refills the grid. Select, a double-click on a row or Enter in the
' grid copies the current row into the protected fields and closes with OK.
Imports MySql.Data.MySqlClient

''' <summary>
''' Picker of the precincts (the list kept by the Precinct screen).
''' Read idevents_precinct_return and precinct_return after a DialogResult of OK.
''' </summary>
Public Class frmSelectEventsPrecinct
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Written only by ButtonSelect_Click, so after Cancel these keep the previous choice, or
    ''' Nothing.
    ''' </summary>
    Protected idevents_precinct As Object
    Protected precinct As Object

    Public ReadOnly Property idevents_precinct_return() As Object
        Get
            Return idevents_precinct
        End Get
    End Property
    Public ReadOnly Property precinct_return() As Object
        Get
            Return precinct
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectEventsPrecinct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectEventsPrecinct_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            ' Lets pending window messages run, so the dialog paints before the query.
            Application.DoEvents()
            ' Replaces the field-initialised adapter, whose SelectCommand is Nothing, which is the
            ' case TextBoxSearch_TextChanged checks for.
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
        ' Sorted by the precinct name, the same column the search matches on.
        adapter.SelectCommand = New MySqlCommand("SELECT idevents_precinct, precinct FROM events_precinct WHERE precinct LIKE @search ORDER BY precinct", myConn)
        adapter.SelectCommand.Parameters.Add("@search", MySqlDbType.VarChar)
        Return adapter
    End Function

    Private Sub FillData()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes Fill build a fresh table with only this search's rows.
            myDataSet.Tables.Clear()
            ' Contains match after trimming: typing 12 becomes %12%. A blank box becomes %%, which
            ' lists every precinct with a non-NULL name.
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
            ' Values are read by the grid's column names (ending in 1), not by the query's field
            ' names.
            idevents_precinct = .Cells("idevents_precinct1").Value
            precinct = .Cells("precinct1").Value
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
