' Lets the user pick an unused document number for the current project and a document type set by
' the caller, then hands back its id and number. The caller sets iddoc_type_pass before showing
' the form. On Shown, the query is built from that type, and FillData runs it and binds the rows
' to the grid. Each edit in the search box reruns FillData. Picking a row by button, double-click
' or Enter stores its id and number for iddoc_num_return and doc_num_return and sets DialogResult
' OK.
Imports MySql.Data.MySqlClient

Public Class frmSelectDocumentUnusedWithSearch
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource

    Private iddoc_type1 As String
    ''' <summary>
    ''' Assigned only when a row is picked; the caller reads it after DialogResult OK.
    ''' </summary>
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

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' design datagridview
        Set_DataGridview_Properties5(DataGridView)
    End Sub

    ''' <summary>
    ''' Each time the form becomes active, focus goes to the grid and the current row returns to the
    ''' first one, so Enter picks from the top.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        DataGridView.Focus()
        myBindingSource.Position = 0
    End Sub

    ''' <summary>
    ''' Tab sends focus back to the grid, keeping keyboard selection on the result list.
    ''' </summary>
    Private Sub frmSelectDocumentUnused_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The adapter is built here rather than in New because the query text depends on the document
    ''' type, which the caller only sets after construction.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the database query runs.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_SelectDocument_Unused()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the current project, document type and search text. It relies on the
    ''' adapter from CreateAdapterCommands_SelectDocument_Unused, whose parameters it looks up by
    ''' name.
    ''' </summary>
    Private Sub FillData()
        Try
            ' Clearing first makes Fill create a fresh table, so Tables(0) holds only this
            ' search's rows instead of old rows merged with new ones.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@iddoc_type").Value = iddoc_type1
            ' Wraps the text for a substring match: typing 12 gives %12%, which matches a doc_num
            ' such as A-0123.
            myAdapter.SelectCommand.Parameters("@doc_num").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "doc_num")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectLoan_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        ' CurrentRow is read only when the grid has rows; with none the result is Cancel. Setting
        ' DialogResult on a modal form closes it.
        If DataGridView.RowCount > 0 Then
            iddoc_num1 = DataGridView.CurrentRow.Cells("iddoc_num").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Double-click and Enter both go through the select button, so all three ways of picking
        ' share one path.
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Picks the query by document type: for 14 or 15 it joins doc_num to dividend, and for any
    ''' other type to tran. The LEFT JOIN with isnull on the joined key keeps only numbers with no
    ''' linked row, ordered by id and capped at 1000.
    ''' </summary>
    Private Function CreateAdapterCommands_SelectDocument_Unused() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter

        If iddoc_type1 = "14" Or iddoc_type1 = "15" Then
            myAdapter.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, " &
                                                                 "d.doc_num, d.used " &
                                                                 "FROM doc_num d LEFT JOIN dividend t " &
                                                                 "ON d.iddoc_num=t.iddoc_num " &
                                                                 "WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type " &
                                                                 "AND d.doc_num like @doc_num " &
                                                                 "AND isnull(t.iddividend) " &
                                                                 "ORDER BY d.iddoc_num " &
                                                                 "LIMIT 0,1000", myConn)
        Else
            myAdapter.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, " &
                                                                 "d.doc_num, d.used " &
                                                                 "FROM doc_num d LEFT JOIN tran t " &
                                                                 "ON d.iddoc_num=t.iddoc_num " &
                                                                 "WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type " &
                                                                 "AND d.doc_num like @doc_num " &
                                                                 "AND isnull(t.idtran) " &
                                                                 "ORDER BY d.iddoc_num " &
                                                                 "LIMIT 0,1000", myConn)
        End If

        ' These three parameter names must match the ones FillData sets, or its lookups fail.
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        myAdapter.SelectCommand.Parameters.Add("@doc_num", MySqlDbType.Text, 0, "doc_num")

        Return myAdapter
    End Function

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        ' Each keystroke requeries the database rather than filtering rows already loaded.
        FillData()
    End Sub
End Class
