' Lists the open clients of the current project whose code or name starts with the search text,
' and returns the chosen client's id, code and name as strings. Each time the dialog becomes
' visible, it rebuilds the command, so a subclass's ClientFilter is read at that moment. It then
' focuses the search box with its text selected, ready to be typed over. Every change of the
' search text refills the grid. Select, a double-click or Enter in the grid copies the current row
' and closes with OK.
Imports MySql.Data.MySqlClient

''' <summary>
''' Client picker that leaves out closed accounts (client.closed). Read Idclient_return,
''' client_code_return and client_name_return after a DialogResult of OK.
''' </summary>
Public Class frmSelectClientNoClosed
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Filled only by ButtonSelect_Click, so after Cancel these keep the last choice, or Nothing if
    ''' none was made.
    ''' </summary>
    Private idclient As String
    Private client_code As String
    Private client_name As String

    ReadOnly Property Idclient_return() As Object
        Get
            Return idclient
        End Get
    End Property
    ReadOnly Property client_code_return() As Object
        Get
            Return client_code
        End Get
    End Property
    ReadOnly Property client_name_return() As Object
        Get
            Return client_name
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectClient_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            Application.DoEvents()
            ' Rebuilt on every show, so ClientFilter and the connection are read again each time
            ' the dialog is reused.
            myAdapter = CreateAdapterCommands_ClientSelect()
            FillData()
            TextBoxSearch.Focus()
            TextBoxSearch.SelectAll()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Extra condition on the client list; the base list is the open clients of the project.
    ''' </summary>
    Protected Overridable Function ClientFilter() As String
        Return ""
    End Function

    Private Function CreateAdapterCommands_ClientSelect() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter
        ' ClientFilter's text goes between the search condition and ORDER BY. An override must
        ' therefore start with AND and end with a space, as frmSelectClient_Loan_Account's does.
        ' IFNULL(c.closed,0)=0 lets a client whose closed flag is NULL count as open.
        adapter.SelectCommand = New MySqlCommand("SELECT c.idclient, c.client_code, c.account_name FROM client c " & _
            "WHERE c.idproject=@idproject AND IFNULL(c.closed,0)=0 " & _
            "AND (c.client_code LIKE @search OR c.account_name LIKE @search) " & ClientFilter() & _
            "ORDER BY c.account_name", myConn)
        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        adapter.SelectCommand.Parameters.Add("@search", MySqlDbType.VarChar)
        Return adapter
    End Function

    Private Sub FillData()
        Try
            ' The Finally block puts the cursor back even when the query fails.
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes Fill create a new table holding only this search's rows, which
            ' Tables(0) then refers to.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' Prefix match on code or name; an empty box lists every open client.
            myAdapter.SelectCommand.Parameters("@search").Value = TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "client")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            ' Select is enabled only when this search returned rows.
            ButtonSelect.Enabled = myDataSet.Tables(0).Rows.Count > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        If DataGridView.CurrentRow Is Nothing Then Exit Sub
        ' The id is kept as a string. For code and name, & "" turns a DBNull cell into an empty
        ' string. The name is read from the column named account_name, the one column here without
        ' the 1 suffix.
        idclient = CStr(DataGridView.CurrentRow.Cells("idclient1").Value)
        client_code = DataGridView.CurrentRow.Cells("client_code1").Value & ""
        client_name = DataGridView.CurrentRow.Cells("account_name").Value & ""
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ButtonSelect.PerformClick()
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
