' Modal picker that lists clients for the current project and one client category, and hands the
' chosen client back to the caller. The caller must set idclient_category_pass before showing the
' form, because the Shown handler builds the adapter and fills the grid from that value and the
' global ProjectID. Choosing a row by button, double-click or Enter stores its id and name, plus
' the search box text, in fields read through the _return properties. It then sets DialogResult to
' OK, which closes the dialog.
Imports MySql.Data.MySqlClient

Public Class frmSelectClientLastNumber

#Region "Function"

    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource

    ''' <summary>
    ''' Category filter for the query. It stays Nothing until the caller sets it, and FillData sends
    ''' whatever value it holds.
    ''' </summary>
    Dim idclient_category As String

    Public WriteOnly Property idclient_category_pass() As Object
        Set(ByVal value As Object)
            idclient_category = value
        End Set
    End Property

#End Region

#Region "Property"

    Dim doc_num As String
    Dim idgl4 As String
    Dim gl4_code As String
    Dim gl4_name As String

    Dim idclient As String
    Dim client_code As String
    Dim client_name As String

    Public ReadOnly Property doc_num_return()
        Get
            Return doc_num
        End Get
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
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

    Public Sub New()
        InitializeComponent()
        Set_DataGridview_Properties5(DataGridView)
    End Sub
    Private Sub frmSelectClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key code 9 is Tab and 111 is the numeric keypad divide key, so these two keys move focus
        ' between the grid and the search box.
        If e.KeyCode = 9 Then
            DataGridView.Focus()
        End If
        If e.KeyCode = 111 Then
            TextBoxSearch.Focus()
        End If
    End Sub
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets the form finish painting before the query blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()
            myAdapter = CreateAdapterCommands_ClientSelectLastNumber()
            FillData()
            TextBoxSearch.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()

        Try
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' Dropping the old tables makes Tables(0) the freshly filled client table, rather than
            ' merging new rows into an earlier table.
            myDataSet.Tables.Clear()

            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@idclient_category").Value = idclient_category
            ' The code parameter is fixed to the LIKE wildcard %% instead of being read from the
            ' search box, so typed text never narrows this query.
            myAdapter.SelectCommand.Parameters("@client_code").Value = "%%"
            myAdapter.Fill(myDataSet, "client")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource

            ' When rows come back, the search box shows the first row's client_code; when none do,
            ' it keeps its current text.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                TextBoxSearch.Text = myDataSet.Tables(0).Rows(0).Item("client_code")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub TextBoxSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.LostFocus
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged

    End Sub
    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        If DataGridView.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The returned code is taken from the search box, not from the grid row, so an edited box
        ' returns the edited text alongside the row's id and name.
        idclient = DataGridView.CurrentRow.Cells("idclient1").Value
        client_code = TextBoxSearch.Text
        client_name = DataGridView.CurrentRow.Cells("account_name").Value

        ' Setting DialogResult on a modal form closes it and reports OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Double-click reuses the button handler, so the check for no current row applies here
        ' too.
        ButtonSelect.PerformClick()
    End Sub
    Private Sub DataGridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView.GotFocus
        ColumnHeaderColor_GotFocus(DataGridView)
    End Sub
    Private Sub DataGridViewLoan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case 13
                ' Enter also goes through the button handler and its current-row check.
                ButtonSelect.PerformClick()
        End Select
    End Sub
    Private Sub DataGridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView.LostFocus
        ColumnHeaderColor_LostFocus(DataGridView)
    End Sub

End Class
