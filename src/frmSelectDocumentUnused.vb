''' <summary>
''' Lists the document numbers of one project and type, from a starting id, that no transaction row
''' refers to, or no dividend row for types 14 and 15, and hands the picked row back to the caller.
''' The caller sets iddoc_type_pass and iddoc_num_search_pass before showing the form. On Shown the
''' adapter is built from the type, and FillData binds the rows to the grid through the binding
''' source. Choosing a row by button, double-click or Enter stores its id and number for
''' iddoc_num_return and doc_num_return, and sets DialogResult.
''' </summary>
Public Class frmSelectDocumentUnused
    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private iddoc_type1 As String
    Private iddoc_num1 As String
    Private doc_num As String
    Private iddoc_num_search As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String
    Private idclient As String
    Private client_code As String
    Private client_name As String
    Public WriteOnly Property iddoc_type_pass() As Object
        Set(ByVal value As Object)
            iddoc_type1 = value
        End Set
    End Property
    Public ReadOnly Property iddoc_num_return() As Object
        Get
            Return iddoc_num1
        End Get
    End Property
    Public ReadOnly Property doc_num_return() As Object
        Get
            Return doc_num
        End Get
    End Property
    Public WriteOnly Property iddoc_num_search_pass() As Object
        Set(ByVal value As Object)
            iddoc_num_search = value
        End Set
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
    Public ReadOnly Property Idclient_return() As Object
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
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        '
        ' Datagridview Properties
        '
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub
    ''' <summary>
    ''' Activated fires each time the form regains focus, so the grid's current row is reset to the
    ''' first row every time the user returns to the dialog.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        DataGridView.Focus()
        myBindingSource.Position = 0
    End Sub

    Private Sub frmSelectDocumentUnused_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The adapter is built here rather than in New because the document type is only passed in
    ''' after construction; if no type was set, iddoc_type1 is Nothing and the transaction query is
    ''' used.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()
            '
            ' Create Adapter
            '
            myAdapter = CreateAdapterCommands_SelectDocument_Unused()
            '
            ' Fill Data
            '
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the tables first keeps repeated fills from adding extra tables, so Tables(0) is
    ''' always the result of the latest fill.
    ''' </summary>
    Private Sub FillData()
        Try
            '
            ' FillData
            '
            myDataSet.Tables.Clear()
            '
            ' Fill Parameter
            '
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The type and search id are held as strings here and sent through the Int16 and Int32
            ' parameters declared in CreateAdapterCommands_SelectDocument_Unused.
            myAdapter.SelectCommand.Parameters("@iddoc_type").Value = iddoc_type1
            myAdapter.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num_search
            '
            ' Fill DataSet
            '
            myAdapter.Fill(myDataSet, "doc_num")

            ' 
            ' BindingSource
            '
            myBindingSource.DataSource = myDataSet.Tables(0)

            ' DataGridView DataSource BindingSOurce
            ' 
            DataGridView.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' On an empty grid the dialog closes with Cancel and the return fields keep whatever they
        ' held before.
        If DataGridView.RowCount > 0 Then
            iddoc_num1 = DataGridView.CurrentRow.Cells("iddoc_num").Value
            ' Both values come from the current row, so the caller receives the highlighted row
            ' even if another cell was clicked.
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Double-click goes through the select button so both ways of choosing share the same code
        ' path.
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub
    Private Function CreateAdapterCommands_SelectDocument_Unused() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim Adapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
        ' Types 14 and 15 are checked against the dividend table and every other type against
        ' tran. The LEFT JOIN with isnull keeps only the doc_num rows that have no matching row in
        ' that table.
        If iddoc_type1 = "14" Or iddoc_type1 = "15" Then
            Adapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand( _
            "SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN dividend t ON d.iddoc_num=t.iddoc_num WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.iddoc_num >= @iddoc_num AND isnull(t.iddividend) ORDER BY d.iddoc_num LIMIT 0,1000", myConn)

        Else
            Adapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand( _
            "SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN tran t ON d.iddoc_num=t.iddoc_num WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.iddoc_num >= @iddoc_num AND isnull(t.idtran) ORDER BY d.iddoc_num LIMIT 0,1000", myConn)

        End If


        ' The fourth argument names a source column, which matters only for updates; the values
        ' used by the select are set in FillData.
        With Adapter.SelectCommand.Parameters
            ' The project and type values are sent as 16-bit integers, so each must lie between
            ' -32768 and 32767. The document number id is sent as a 32-bit integer.
            .Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
            .Add("@iddoc_type", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "iddoc_type")
            .Add("@iddoc_num", MySql.Data.MySqlClient.MySqlDbType.Int32, 4, "iddoc_num")
        End With
        Return Adapter
    End Function
End Class
