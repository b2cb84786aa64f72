' A modal picker that lists document numbers of the current project and a caller-given document
' type which no transaction uses yet, re-querying as the user types a search text. The caller sets
' iddoc_type_pass before showing the form. On Shown the adapter is built once, and FillData then
' reruns its query on each search change. The Select button, a double click or Enter in the grid
' all end in the same click handler, which returns OK with the picked id and number, or Cancel
' when the grid is empty.
Imports MySql.Data.MySqlClient

Public Class frmSelectStartingNumber

    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Private iddoc_type1 As String
    Private iddoc_num1 As String
    Private doc_num As String
    Private doc_num_search As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String
    Private idclient As String
    Private client_code As String
    Private client_name As String

    Public WriteOnly Property iddoc_type_pass()
        Set(value)
            iddoc_type1 = value
        End Set
    End Property
    ''' <summary>
    ''' Holds a value only after the dialog closed with OK; after Cancel it keeps whatever it held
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
    Public WriteOnly Property doc_num_search_pass()
        Set(value)
            doc_num_search = value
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
        Set_DataGridview_Properties5(DataGridView)
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus, so typing straight away replaces the old search text
    ''' instead of adding to it.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
        TextBoxSearch.SelectAll()
    End Sub

    ''' <summary>
    ''' Tab moves to the grid to pick a row, and the keypad divide key returns to the search box.
    ''' </summary>
    Private Sub frmSelectStartingNumber_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Loading in Shown rather than Load lets the form paint first, and DoEvents flushes that paint
    ''' before the query blocks.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_SelectStartingNumber2()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()

        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Fill appends rows to an existing table of the same name, so without clearing, each
            ' search would pile new matches onto old ones; after clearing, Tables(0) is the
            ' freshly filled table.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@iddoc_type").Value = iddoc_type1
            ' Wrapped in wildcards for LIKE, so typing "12" matches any number containing 12, such
            ' as 0012 or 1203; empty text matches all.
            myAdapter.SelectCommand.Parameters("@doc_num").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "doc_num")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Every keystroke reruns the full database query.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelect.Click
        ' The RowCount check guarantees CurrentRow exists before its cells are read by column
        ' name.
        If DataGridView.RowCount > 0 Then
            iddoc_num1 = DataGridView.CurrentRow.Cells("iddoc_num").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    ''' <summary>
    ''' Reuses the button's handler so every way of selecting follows one path.
    ''' </summary>
    Private Sub DataGridView_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        Me.ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.ButtonSelect.PerformClick()
        End Select
    End Sub

    Private Function CreateAdapterCommands_SelectStartingNumber2() As MySqlDataAdapter
        Dim adapter As MySqlDataAdapter = New MySqlDataAdapter()

        ' The SelectCommand and its parameters.
        Dim SelectCommand As MySqlCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used " _
                                                            & "FROM doc_num d LEFT JOIN tran t ON d.iddoc_num=t.iddoc_num " _
                                                            & "WHERE d.idproject=@idproject " _
                                                            & "AND d.iddoc_type=@iddoc_type " _
                                                            & "AND d.doc_num like @doc_num " _
                                                            & "AND isnull(t.idtran) " _
                                                            & "ORDER BY d.iddoc_num " _
                                                            & "LIMIT 0,1000", myConn)
        ' Only the parameter names and types are set here; FillData assigns their values before
        ' each Fill.
        SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        SelectCommand.Parameters.Add("@doc_num", MySqlDbType.VarChar, 0, "doc_num")

        adapter.SelectCommand = SelectCommand

        Return adapter
    End Function
End Class
