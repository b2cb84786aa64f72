' Lists the gl4 accounts of one project whose code or title contains the search text, ordered by
' code, and returns the chosen account's id, code and title. Two overridable hooks shape the list
' for derived pickers: Project_Select gives the project, and ListFilter adds a condition, as
' frmSelectAccountSubsidiary does. Each time the dialog becomes visible, the command is rebuilt
' with the current ListFilter and the grid filled. Each change of the search text refills it.
' Select, a double-click or Enter copies the current row into the protected fields and closes with
' OK.
Imports MySql.Data.MySqlClient

''' <summary>
''' GL account picker: the detailed (4th level) accounts of a project, searched by code or title.
''' Read Idgl4_return, gl4_code_return and gl4_name_return after a DialogResult of OK.
''' </summary>
Public Class frmSelectGL
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Protected, so derived pickers can read or set what is handed back. Here only
    ''' ButtonSelect_Click writes them, so after Cancel they keep the previous choice.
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

    ''' <summary>
    ''' The project whose accounts are listed (the current one unless a caller passes another).
    ''' </summary>
    Protected Overridable Function Project_Select() As Object
        ' Called at every fill, so an override's value applies to each search, not just the first.
        Return ProjectID
    End Function

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectGL_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            Application.DoEvents()
            ' Rebuilding on every show picks up ListFilter again and replaces the
            ' field-initialised adapter, whose SelectCommand is Nothing.
            myAdapter = CreateAdapterCommands_Select()
            FillData()
            TextBoxSearch.Focus()
            TextBoxSearch.SelectAll()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Extra condition of the list (the dialogs built on this one narrow it here).
    ''' </summary>
    Protected Overridable Function ListFilter() As String
        Return ""
    End Function

    Private Function CreateAdapterCommands_Select() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter
        ' ListFilter's text sits between the project condition and the search, so it must start
        ' with AND and end with a space. frmSelectAccountSubsidiary's "AND subsidiary='1' AND
        ' account='1' " fits that shape.
        adapter.SelectCommand = New MySqlCommand("SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject " & ListFilter() & _
            "AND (gl4_code LIKE @search OR gl4_name LIKE @search) ORDER BY gl4_code", myConn)
        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        adapter.SelectCommand.Parameters.Add("@search", MySqlDbType.VarChar)
        Return adapter
    End Function

    Private Sub FillData()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes Fill build a fresh table with only this search's rows.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = Project_Select()
            ' Contains match on code or title after trimming: typing cash becomes %cash%. A blank
            ' box becomes %%, which lists all accounts of the project.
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
            idgl4 = .Cells("idgl41").Value
            gl4_code = .Cells("gl4_code1").Value
            gl4_name = .Cells("gl4_name1").Value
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
