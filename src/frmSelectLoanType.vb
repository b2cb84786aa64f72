' Lists rows from a parameterized MySQL query filtered by the current ProjectID and by the text
' typed in the search box, and lets the user pick one. When the form is first shown, it gets the
' adapter from ModuleCommands and fills the grid. Each change to the search text reloads the grid.
' The select button, a double-click on a cell, or Enter in the grid copies the current row's
' values into private fields and sets DialogResult to OK. The caller then reads those values
' through the read-only properties.
Imports MySql.Data.MySqlClient
Public Class frmSelectLoanType
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' These fields are returned to the caller through the properties below, and each is Nothing
    ''' until it is assigned.
    ''' </summary>
    Private idloan, doc_num, idgl4, gl4_code, gl4_name, idclient, client_code, client_name, short_name1 As String

    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property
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
    Public ReadOnly Property short_name_return()
        Get
            Return short_name1
        End Get
    End Property
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The grid is configured only after InitializeComponent, because it does not exist before that
    ''' call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(DataGridView, 5, True, False)
    End Sub

    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
    End Sub

    ''' <summary>
    ''' Tab jumps to the grid and the keypad divide key jumps back to the search box.
    ''' </summary>
    Private Sub frmSelectGL_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' This lets the form paint before the query runs.
            Application.DoEvents()
            ' The adapter must exist before FillData runs, because FillData writes its parameters.
            myAdapter = ModuleCommands.CreateAdapterCommands_SelectLoanType()
            Call FillData()
            Me.BackColor = gcSelectionBackColor
            LabelTitle.ForeColor = gcSelectionForeColor
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables stops Fill from adding rows to the old results, so Tables(0)
            ' holds only the fresh "gl4" rows.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' Typing 101, for example, sends 101% as the code parameter.
            myAdapter.SelectCommand.Parameters("@gl4_code").Value = TextBoxSearch.Text + "%"
            myAdapter.Fill(myDataSet, "gl4")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        Call FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        ' With an empty grid there is no current row, so the dialog returns Cancel.
        If DataGridView.RowCount > 0 Then
            idgl4 = DataGridView.CurrentRow.Cells("idgl41").Value
            gl4_code = DataGridView.CurrentRow.Cells("gl4_code1").Value
            gl4_name = DataGridView.CurrentRow.Cells("gl4_name1").Value
            ' Appending "" turns a null cell into an empty string before it is stored in the
            ' String field.
            short_name1 = DataGridView.CurrentRow.Cells("short_name").Value & ""
            ' Setting DialogResult on a modal form also closes it.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' This goes through ButtonSelect so that a double-click gets the same empty-grid check.
    ''' </summary>
    Private Sub DataGridViewLoan_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    ''' <summary>
    ''' Enter also goes through ButtonSelect, the same path as a click.
    ''' </summary>
    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub
End Class
