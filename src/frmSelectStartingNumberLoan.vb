' Lets the user pick a document number that no loan uses yet. The caller sets the document type,
' shows the form as a dialog and, on OK, reads the chosen number's id and text back through the
' return properties. When the form is first shown, it builds a parameterized MySQL query and fills
' the grid. Every edit in the search box reruns that query. Enter or a double-click in the grid
' acts like the Select button, which sets the dialog result.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class frmSelectStartingNumberLoan

    ''' <summary>
    ''' The Shown handler replaces this adapter before the first FillData, which needs the
    ''' SelectCommand and parameters that the new adapter carries.
    ''' </summary>
    Private myAdapter As MySqlDataAdapter = New MySqlDataAdapter
    Private myDataSet As DataSet = New DataSet
    Private myBindingSource As New BindingSource
    Dim iddoc_type1 As String
    ''' <summary>
    ''' This and doc_num are assigned only when a row is selected, so they stay Nothing after a
    ''' cancel.
    ''' </summary>
    Dim iddoc_num1 As String
    Dim doc_num As String
    Dim doc_num_search As String
    Dim idgl4 As String
    Dim gl4_code As String
    Dim gl4_name As String
    Dim idclient As String
    Dim client_code As String
    Dim client_name As String
    Public WriteOnly Property iddoc_type_pass() As Object
        Set(ByVal value As Object)
            iddoc_type1 = value
        End Set
    End Property
    ''' <summary>
    ''' Meaningful only after the dialog returns OK.
    ''' </summary>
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

    Public WriteOnly Property doc_num_search_pass() As Object
        Set(ByVal value As Object)
            doc_num_search = value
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

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView)

    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. Selecting the search text lets new typing
    ''' replace the old filter.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        TextBoxSearch.Focus()
        TextBoxSearch.SelectAll()

    End Sub

    ''' <summary>
    ''' Tab jumps to the grid and the numeric keypad's divide key jumps back to the search box.
    ''' </summary>
    Private Sub frmSelectStartingNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

    End Sub

    ''' <summary>
    ''' DoEvents lets the form paint before the query runs. Any error from building the adapter or
    ''' filling is shown in a message box rather than thrown.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_SelectStartingNumber2()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database using the global ProjectID, the passed document type and
    ''' the search text.
    ''' </summary>
    Private Sub FillData()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Without clearing, Fill would add the new rows into the existing table, and Tables(0)
            ' might not be the freshly filled one.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@iddoc_type").Value = iddoc_type1
            ' Wrapping the text in % makes this a substring match, and an empty box lists every
            ' unused number. The 12-character parameter size fits the search box's MaxLength of
            ' 10 plus the two % characters.
            myAdapter.SelectCommand.Parameters("@doc_num").Value = "%" + TextBoxSearch.Text + "%"
            myAdapter.Fill(myDataSet, "doc_num")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block restores the cursor even when the query fails.
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke runs a new database query.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' With no rows, the result is Cancel. Setting DialogResult on a modal form closes it
        ' either way.
        If DataGridView.RowCount > 0 Then
            iddoc_num1 = DataGridView.CurrentRow.Cells("iddoc_num").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                ButtonSelect.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the parameterized query that FillData runs. The LEFT JOIN with isnull(t.idloan) keeps
    ''' only the doc_num rows that have no matching loan row. Ordering by iddoc_num puts the lowest
    ''' id first, so it is the default current row.
    ''' </summary>
    Private Function CreateAdapterCommands_SelectStartingNumber2() As MySqlDataAdapter
        Dim nAdapter As MySqlDataAdapter = New MySqlDataAdapter
        nAdapter.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN loan t ON d.iddoc_num=t.iddoc_num WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.doc_num like @doc_num AND isnull(t.idloan) ORDER BY d.iddoc_num", myConn)
        nAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        nAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        nAdapter.SelectCommand.Parameters.Add("@doc_num", MySqlDbType.VarChar, 12, "doc_num")
        Return nAdapter
    End Function

End Class
