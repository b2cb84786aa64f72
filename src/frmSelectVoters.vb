' A modal picker that searches records by a typed pattern and returns the chosen row to its
' caller. When the form is shown it builds the adapter, fills the grid, and each later edit of the
' search box re-runs the query. Choosing a row by button, double-click or Enter copies four of its
' cells into private fields and sets DialogResult to OK. The caller then reads those fields
' through the read-only properties.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Public Class frmSelectVoters

    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource


    Private idloan As String
    Private doc_num As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String
    Private idclient As String
    Private client_code As String
    Private client_name As String
    Private precinct As String


    Public ReadOnly Property Idloan_return() As Object
        Get
            Return idloan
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

    ''' <summary>
    ''' The value stays Nothing until a row has been chosen with the select button.
    ''' </summary>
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

    Public ReadOnly Property precinct_return() As Object
        Get
            Return precinct
        End Get
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()

        '======Set properties of the datagridview
        ModuleDatagridview.Set_DataGridview_Properties(DataGridView, 5, True, False)
    End Sub

    ''' <summary>
    ''' Tab jumps to the grid, and the keypad divide key jumps back to the search box.
    ''' </summary>
    Private Sub frmSelectClient_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

    End Sub


    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()

            myAdapter = CreateAdapterCommands_VotersSelect()


            FillData()

            TextBoxSearch.Focus()
            TextBoxSearch.SelectAll()

            Me.BackColor = gcSelectionBackColor
            LabelTitle.ForeColor = gcSelectionForeColor

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub FillData()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Dropping the old table makes Fill build a fresh "client" table rather than merging
            ' into the last results. This keeps Tables(0) holding only the current search.
            myDataSet.Tables.Clear()
            ' Wraps the text for a contains-style LIKE match, so typing 12 sends %12%. An empty
            ' box sends %%, which matches every row the query allows.
            myAdapter.SelectCommand.Parameters("@client_code").Value = "%" + TextBoxSearch.Text + "%"
            myAdapter.Fill(myDataSet, "client")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Leaving the box queries again, on top of the per-keystroke refresh below.
    ''' </summary>
    Private Sub TextBoxSearch_LostFocus(sender As Object, e As EventArgs) Handles TextBoxSearch.LostFocus
        FillData()
    End Sub

    ''' <summary>
    ''' Runs a database query on every keystroke.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click

        ' With no current row nothing is returned and the dialog stays open.
        If DataGridView.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' The cell names must match the column names of the adapter's select query.
        ' Convert.ToString turns a DBNull cell into an empty string.
        idclient = Convert.ToString(DataGridView.CurrentRow.Cells("idevents_attendance").Value)
        client_code = Convert.ToString(DataGridView.CurrentRow.Cells("client_code1").Value)
        client_name = Convert.ToString(DataGridView.CurrentRow.Cells("account_name").Value)
        precinct = Convert.ToString(DataGridView.CurrentRow.Cells("precinct1").Value)

        ' Setting DialogResult on a modally shown form closes it and hands OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Double-clicking reuses the button's selection logic.
        ButtonSelect.PerformClick()
    End Sub

    '========SET COLOR OF COLUMN HEADER DatagridView ON GOT FOCUS
    Private Sub DataGridView_GotFocus(sender As Object, e As EventArgs) Handles DataGridView.GotFocus
        '======FUNCTION CALL
        ColumnHeaderColor_GotFocus(DataGridView)
    End Sub
    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Enter
                ' Enter selects the current row the same way as the button.
                ButtonSelect.PerformClick()
        End Select
    End Sub

    '========SET COLOR OF COLUMN HEADER DatagridView ON LOST FOCUS
    Private Sub DataGridView_LostFocus(sender As Object, e As EventArgs) Handles DataGridView.LostFocus
        '======FUNCTION CALL
        ColumnHeaderColor_LostFocus(DataGridView)
    End Sub

End Class
