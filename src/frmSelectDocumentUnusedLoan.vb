' A picker dialog that lists the document numbers of one type in the current project that nothing
' has used yet, starting from a given number. Before showing the form, the caller sets the
' document type and the starting number through the write-only properties. The query is built and
' run when the form is first shown. The Select button, a grid double-click and Enter in the grid
' all run one handler. That handler stores the chosen row's id and number for the read-only
' properties and closes the dialog with OK.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class frmSelectDocumentUnusedLoan
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    ''' <summary>
    ''' The document type chooses the table checked for use: "14" and "15" check dividends, and
    ''' every other value checks loans.
    ''' </summary>
    Dim iddoc_type1 As String
    Dim iddoc_num1 As String
    Dim doc_num As String
    Dim iddoc_num_search As String
    Dim idgl4 As String
    Dim gl4_code As String
    Dim gl4_name As String
    Dim idclient As String
    Dim client_code As String
    Dim client_name As String

    Public WriteOnly Property iddoc_type_pass()
        Set(value)
            iddoc_type1 = value
        End Set
    End Property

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
        Set(value)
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
        InitializeComponent()
        Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.DataGridView.Focus()
        ' Each activation moves the grid back to the first row, even if the user had selected
        ' another row before switching away.
        myBindingSource.Position = 0
    End Sub

    Private Sub frmSelectDocumentUnused_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' This lets the form finish painting before the query runs on the UI thread.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_SelectDocument_Unused()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first means the fill always creates a new table at index 0, which the
            ' binding below depends on.
            myDataSet.Tables.Clear()

            ' The values are set by parameter name, so the adapter must already be built by
            ' CreateAdapterCommands_SelectDocument_Unused. Any failure is shown in a message box
            ' instead of propagating.
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@iddoc_type").Value = iddoc_type1
            myAdapter.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num_search
            myAdapter.Fill(myDataSet, "doc_num")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectLoan_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        If DataGridView.RowCount > 0 Then
            ' The grid must have columns named "iddoc_num" and "doc_num1". Setting DialogResult on
            ' a modal form closes it.
            iddoc_num1 = DataGridView.CurrentRow.Cells("iddoc_num").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            ' An empty grid closes the dialog as Cancel, and the returned values stay unset.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridView_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
            Case Else
                ' Only Enter is handled here, and every other key is left to the grid's normal
                ' behaviour.
                Exit Sub
        End Select
    End Sub

    Private Function CreateAdapterCommands_SelectDocument_Unused() As MySqlDataAdapter
        Dim myAdapter As New MySqlDataAdapter
        ' The type is compared as a string. The LEFT JOIN with isnull keeps only doc_num rows that
        ' no dividend or loan row references. For example, if number 105 is already on a loan, it
        ' is left out of the loan list.
        If iddoc_type1 = "14" Or iddoc_type1 = "15" Then
            '*** Set Data Adapter ***
            myAdapter.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used " & _
                                                       "FROM doc_num d " & _
                                                       "LEFT JOIN dividend t ON d.iddoc_num=t.iddoc_num " & _
                                                       "WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.iddoc_num >= @iddoc_num " & _
                                                       "AND isnull(t.iddividend) " & _
                                                       "ORDER BY d.iddoc_num", myConn)
        Else
            '*** Set Data Adapter ***
            myAdapter.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used " & _
                                                       "FROM doc_num d " & _
                                                       "LEFT JOIN loan t ON d.iddoc_num=t.iddoc_num " & _
                                                       "WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.iddoc_num >= @iddoc_num " & _
                                                       "AND isnull(t.idloan) " & _
                                                       "ORDER BY d.iddoc_num", myConn)
        End If

        ' The parameters are typed as Int16 for project and document type and Int32 for the
        ' starting number. Their values are filled in later by FillData.
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapter.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        myAdapter.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int32, 4, "iddoc_num")

        '*** Return Adapter ***
        Return myAdapter
    End Function

End Class
