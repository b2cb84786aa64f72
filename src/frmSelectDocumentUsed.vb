' Shows a modal picker listing a project's document numbers of one type that are already
' referenced, narrowed by a search box, and hands the chosen row back to the caller. The caller
' sets iddoc_type_pass before showing the form. Each time the form becomes visible it builds a
' fresh adapter and fills the grid. Every keystroke in the search box refills the grid. Select, a
' double-click or Enter stores the current row's iddoc_num and doc_num, and sets DialogResult so
' ShowDialog returns.
Imports MySql.Data.MySqlClient

Public Class frmSelectDocumentUsed

    Private myAdapter As New MySqlDataAdapter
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


    ''' <summary>
    ''' Set this before ShowDialog, because the adapter is built from it in VisibleChanged.
    ''' </summary>
    Public WriteOnly Property iddoc_type_pass()
        Set(ByVal value)
            iddoc_type1 = value
        End Set
    End Property
    ''' <summary>
    ''' Filled only when a row is picked with an OK result; after Cancel it keeps whatever it held
    ''' before.
    ''' </summary>
    Public ReadOnly Property iddoc_num_return()
        Get
            Return iddoc_num1
        End Get
    End Property
    Public ReadOnly Property doc_num_return()
        Get
            Return doc_num
        End Get
    End Property
    Public WriteOnly Property iddoc_num_search_pass()
        Set(ByVal value)
            iddoc_num_search = value
        End Set
    End Property
    Public ReadOnly Property Idgl4_return()
        Get
            Return idgl4
        End Get

    End Property
    Public ReadOnly Property gl4_code_return()
        Get
            Return gl4_code

        End Get

    End Property
    Public ReadOnly Property gl4_name_return()
        Get
            Return gl4_name

        End Get

    End Property
    Public ReadOnly Property Idclient_return()
        Get
            Return idclient
        End Get

    End Property
    Public ReadOnly Property client_code_return()
        Get
            Return client_code
        End Get

    End Property
    Public ReadOnly Property client_name_return()
        Get
            Return client_name

        End Get

    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Set up the DataGridView.
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridView)


    End Sub

    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
        TextBoxSearch.SelectAll()
    End Sub

    ''' <summary>
    ''' Tab sends focus to the grid and the numeric keypad divide key sends it back to the search
    ''' box, so the user can switch without the mouse.
    ''' </summary>
    Private Sub frmSelectDocumentUnused_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            Me.DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            Me.TextBoxSearch.Focus()
        End If
    End Sub
    Private Sub frmSelectLoanRelease_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            Application.DoEvents() 'screen paint quicker.
            ' Rebuilt on each showing so the query branch follows the current iddoc_type1 rather
            ' than the type from an earlier showing.
            myAdapter = CreateAdapterCommands_SelectDocument_Used()
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Clearing the tables makes each fill replace the rows instead of appending to them,
            ' and keeps Tables(0) pointing at the fresh result.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@iddoc_type").Value = iddoc_type1
            ' Wrapping the text in % lets it match anywhere, so "12" matches "A-0123"; an empty
            ' box matches every document number.
            myAdapter.SelectCommand.Parameters("@doc_num").Value = "%" + Me.TextBoxSearch.Text + "%"
            Me.myAdapter.Fill(myDataSet, "doc_num")
            myBindingSource.DataSource = Me.myDataSet.Tables(0)
            Me.DataGridView.DataSource = myBindingSource


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the query again on every keystroke, so the grid always reflects the current search
    ''' text.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelect.Click
        ' With an empty grid the dialog returns Cancel and the return properties are left
        ' untouched.
        If Me.DataGridView.RowCount > 0 Then
            iddoc_num1 = DataGridView.CurrentRow.Cells("iddoc_num").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value

            ' Setting DialogResult on a modal form closes it and makes ShowDialog return this
            ' value.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' A double-click goes through the same selection logic as the button.
    ''' </summary>
    Private Sub DataGridView_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub
    Private Function CreateAdapterCommands_SelectDocument_Used() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter()
        ' Create the SelectCommand.
        If iddoc_type1 = "14" Or iddoc_type1 = "15" Then
            myAdapter.SelectCommand =
        New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN dividend t ON d.iddoc_num=t.iddoc_num" & _
        " WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND (not isnull(t.iddividend)) AND d.doc_num like @doc_num ORDER BY d.doc_num desc limit 0,1000", myConn)
        Else

            myAdapter.SelectCommand =
            New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN tran t ON d.iddoc_num=t.iddoc_num" & _
          " WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND (not isnull(t.idtran)) AND d.doc_num like @doc_num ORDER BY d.doc_num desc limit 0,1000", myConn)
        End If
        ' The parameters are created without values; FillData assigns them before every Fill.
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        myAdapter.SelectCommand.Parameters.Add("@doc_num", MySqlDbType.String, 20, "doc_num")
        Return myAdapter
    End Function

End Class
