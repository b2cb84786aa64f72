' Lists the posted, still open account register entries of one client in the current project,
' joined to their GL account, document number and client, and hands the chosen row back through
' the read-only *_return properties. The caller sets idclient_pass, then shows the dialog. Each
' time the dialog becomes visible, the select command is rebuilt and the grid filled, and each
' change of the search text refills it. Select, a double-click on a row or Enter in the grid
' copies the current row into the private fields and closes with OK. Those fields are written
' nowhere else, so after Cancel they still hold the previous choice, or Nothing.
Imports MySql.Data.MySqlClient

''' <summary>
''' Billing: the open, posted account register entries of one client (set idclient_pass before
''' showing); the chosen entry comes back with its schedule of payment.
''' </summary>
Public Class frmSelectAccountRegisterBilling
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource

    ''' <summary>
    ''' Client whose entries are listed. It is read at every fill, so it must be set before the
    ''' dialog is shown, and a new value takes effect at the next show or search.
    ''' </summary>
    Private pass_idclient As Object
    Private idaccount_register As Object
    Private doc_num As Object
    Private idgl4 As Object
    Private gl4_code As Object
    Private gl4_name As Object
    Private idclient As Object
    Private client_code As Object
    Private client_name As Object
    ''' <summary>
    ''' Schedule of payment of the chosen entry, stored as 0 when the row has none, so callers get a
    ''' number instead of DBNull.
    ''' </summary>
    Private sched_payment As Object

    ''' <summary>
    ''' The only input of the dialog. Every other property is an output that only ButtonSelect_Click
    ''' fills.
    ''' </summary>
    Public WriteOnly Property idclient_pass() As Object
        Set(ByVal value As Object)
            pass_idclient = value
        End Set
    End Property
    Public ReadOnly Property idaccount_register_return() As Object
        Get
            Return idaccount_register
        End Get
    End Property
    Public ReadOnly Property doc_num_return() As Object
        Get
            Return doc_num
        End Get
    End Property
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
    Public ReadOnly Property idclient_return() As Object
        Get
            Return idclient
        End Get
    End Property
    Public ReadOnly Property client_code_return() As Object
        Get
            Return client_code
        End Get
    End Property
    Public ReadOnly Property client_name_return() As Object
        Get
            Return client_name
        End Get
    End Property
    Public ReadOnly Property sched_payment_return() As Object
        Get
            Return sched_payment
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectAccountRegisterBilling_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectAccountRegisterBilling_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            ' Lets pending window messages run, so the dialog can paint before the query holds up
            ' the thread.
            Application.DoEvents()
            ' Replaces the field-initialised adapter, whose SelectCommand is Nothing.
            ' TextBoxSearch_TextChanged checks for that Nothing to skip searching before the first
            ' show.
            myAdapter = CreateAdapterCommands_AccountSelect_Billing()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function CreateAdapterCommands_AccountSelect_Billing() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter
        ' The LEFT JOINs keep entries that have no document number or client row. The LIKE on
        ' g.gl4_name is not true for NULL, though, so an entry whose idgl4 has no gl4 row never
        ' appears, even with an empty search. IFNULL(a.closed,0)=0 counts a NULL closed flag as
        ' open.
        adapter.SelectCommand = New MySqlCommand("SELECT a.idaccount_register, d.doc_num, a.sched_payment, a.idgl4, g.gl4_code, g.gl4_name, " & _
            "a.idclient, c.client_code, c.account_name FROM account_register a " & _
            "LEFT JOIN gl4 g ON a.idgl4=g.idgl4 LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num " & _
            "WHERE a.idproject=@idproject AND a.idclient=@idclient AND a.posted='1' AND IFNULL(a.closed,0)=0 " & _
            "AND g.gl4_name LIKE @search ORDER BY g.gl4_name, d.doc_num", myConn)
        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int32)
        adapter.SelectCommand.Parameters.Add("@idclient", MySqlDbType.Int32)
        adapter.SelectCommand.Parameters.Add("@search", MySqlDbType.VarChar)
        Return adapter
    End Function

    Private Sub FillData()
        Try
            ' Dropping the old table makes Fill build a fresh one, so Tables(0) holds only this
            ' search's rows instead of adding them to the last result.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@idclient").Value = pass_idclient
            ' Contains match on the account title: typing sav becomes %sav%. A blank box becomes
            ' %%, which matches every non-NULL title. A % or _ typed by the user acts as a LIKE
            ' wildcard.
            myAdapter.SelectCommand.Parameters("@search").Value = "%" & Trim(TextBoxSearch.Text) & "%"
            myAdapter.Fill(myDataSet, "account")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            ' Select can be used only when the search found rows. The CurrentRow check in
            ' ButtonSelect_Click still covers a grid with no current row.
            ButtonSelect.Enabled = myDataSet.Tables(0).Rows.Count > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        If myAdapter.SelectCommand Is Nothing Then Exit Sub
        FillData()
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        If DataGridView.CurrentRow Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        With DataGridView.CurrentRow
            ' Cells are read by the grid's column names (the ones ending in 1), not by the query's
            ' field names, so renaming a grid column breaks these reads.
            idaccount_register = .Cells("idaccount_register1").Value
            idclient = .Cells("idclient1").Value
            client_code = .Cells("client_code1").Value
            client_name = .Cells("client_name1").Value
            idgl4 = .Cells("idgl41").Value
            gl4_code = .Cells("gl4_code1").Value
            gl4_name = .Cells("gl4_name1").Value
            doc_num = .Cells("doc_num1").Value
            ' An entry without a schedule bills nothing.
            sched_payment = IIf(IsDBNull(.Cells("sched_payment1").Value), 0, .Cells("sched_payment1").Value)
        End With
        ' On a modal form, setting DialogResult closes it, and ShowDialog returns OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' RowIndex is -1 for a double-click on the column header, which must not select anything.
        If e.RowIndex >= 0 Then ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid's own Enter behaviour, so Enter picks the current row instead
            ' of moving down to the next one.
            e.Handled = True
            ButtonSelect.PerformClick()
        End If
    End Sub

End Class
