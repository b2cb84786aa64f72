' Lets the user search and pick a general-ledger account from a grid. Once the form is shown it
' builds a MySQL adapter and fills the grid with rows matching the search box. Every text change
' runs the query again. Choosing a row, by button, Enter or double-click, copies its id, code and
' name into fields that the caller reads through the read-only properties after the dialog returns
' OK. Tab moves focus to the grid and the numeric-keypad divide key moves it back to the search
' box.
Imports MySql.Data.MySqlClient

Public Class frmSelectGL_Summarized
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim idloan As String
    Dim doc_num As String
    Dim idgl4, gl4_code, gl4_name As String
    Dim idclient, client_code, client_name As String

    Public ReadOnly Property Idloan_return
        Get
            Return idloan
        End Get
    End Property
    Public ReadOnly Property doc_num_return
        Get
            Return doc_num
        End Get
    End Property
    Public ReadOnly Property Idgl4_return
        Get
            Return idgl4
        End Get
    End Property
    Public ReadOnly Property gl4_code_return
        Get
            Return gl4_code
        End Get
    End Property
    Public ReadOnly Property gl4_name_return
        Get
            Return gl4_name
        End Get
    End Property
    Public ReadOnly Property Idclient_return
        Get
            Return idclient
        End Get
    End Property
    Public ReadOnly Property client_code_return
        Get
            Return client_code
        End Get
    End Property
    Public ReadOnly Property client_name_return
        Get
            Return client_name
        End Get
    End Property
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before the With block, because the designer creates
    ''' DataGridView there. Add and delete rows are switched off, so RowCount counts only data rows,
    ''' which the select handler relies on.
    ''' </summary>
    Sub New()
        InitializeComponent()
        With DataGridView
            .Margin = New Padding(0, 0, 0, 0)
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .DefaultCellStyle.SelectionBackColor = Color.PaleGreen
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .GridColor = Color.Silver

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Gainsboro
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ColumnHeadersHeight = 20

            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.BackColor = Color.White
            .RowHeadersDefaultCellStyle.ForeColor = Color.DimGray
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .AllowUserToResizeRows = False
            .RowHeadersWidth = 20
            .RowTemplate.Height = 20

            .EnableHeadersVisualStyles = False
        End With
    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
    End Sub
    Private Sub frmSelectGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub
    Private Sub frmSelectGL_Summarized_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelTitle.BackColor = Color.Gainsboro
        LabelTitle.ForeColor = Color.Black
        LabelTitle.Padding = New Padding(5)
        LabelTitle.Margin = New Padding(0, 0, 0, 0)
        LabelTitle.Dock = DockStyle.Fill

        ' These colors come from shared settings and are applied after the fixed styling above, so
        ' the later ForeColor assignment replaces the Black set earlier.
        Me.BackColor = gcSelectionBackColor
        LabelTitle.ForeColor = gcSelectionForeColor

    End Sub
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the query runs. The adapter is built
            ' here, so FillData can only query once Shown has run.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_GLSelect_Summarized()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Clearing the tables first means each search replaces the grid's rows instead of
            ' adding to them.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The trimmed search text is wrapped in wildcards for a contains-style LIKE match, so
            ' typing " 110 " sends "%110%". An empty box sends "%%", which matches every code.
            myAdapter.SelectCommand.Parameters("@gl4_code").Value = "%" & Trim(TextBoxSearch.Text) & "%"
            myAdapter.Fill(myDataSet, "gl4")
            ' Binding to Tables(0) works because the table collection was cleared and refilled
            ' with only "gl4".
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub
    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' With no rows there is nothing to return, so the dialog ends with Cancel. Setting
        ' DialogResult on a modal form closes it, and the caller then reads the values through the
        ' properties.
        If DataGridView.RowCount > 0 Then
            ' The values come from the grid's idgl3, gl3_code_level and gl3_name columns, so the
            ' query must return columns with exactly these names.
            idgl4 = DataGridView.CurrentRow.Cells("idgl3").Value
            gl4_code = DataGridView.CurrentRow.Cells("gl3_code_level").Value
            gl4_name = DataGridView.CurrentRow.Cells("gl3_name").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        ' Double-click and Enter both go through the select button, so every way of choosing a row
        ' follows the same RowCount check and DialogResult logic.
        ButtonSelect.PerformClick()
    End Sub
    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub

End Class
