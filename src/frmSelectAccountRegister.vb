Imports MySql.Data.MySqlClient
Public Class frmSelectAccountRegister
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' These untyped read-only properties let the caller read back the chosen row after the dialog
    ''' returns OK. Until ButtonSelect copies a row into the backing fields, they return Nothing.
    ''' </summary>
    Public ReadOnly Property idaccount_register_return()
        Get
            Return idaccount_register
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
    Public ReadOnly Property idclient_return()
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
    Public ReadOnly Property sched_payment_return()
        Get
            Return sched_payment
        End Get
    End Property
    ''' <summary>
    ''' These fields are written only in ButtonSelectLoan_Click, from the grid's current row.
    ''' </summary>
    Private idaccount_register As String
    Private doc_num As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String
    Private idclient As String
    Private client_code As String
    Private client_name As String
    Private sched_payment As String

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Call Set_DataGridview_Properties5(DataGridView)
    End Sub


    ''' <summary>
    ''' Activated fires whenever the form regains activation. Selecting the search text lets the
    ''' user type over the previous filter straight away.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
        TextBoxSearch.SelectAll()
    End Sub


    ''' <summary>
    ''' Tab jumps to the result grid. The keypad Divide key jumps back to the search box.
    ''' </summary>
    Private Sub frmSelectAccountRegister_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the newly shown form paint before the query runs on the UI thread.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_AccountSelect()
            Call FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables first means Fill builds a fresh "account" table, so Tables(0)
            ' holds only this search's rows. Without it, new rows would be added to the old ones.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The search text is wrapped in % wildcards, so "12" is sent as "%12%". An empty box
            ' sends "%%".
            myAdapter.SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "account")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            With DataGridView
                ' DisplayIndex only reorders the visible columns. Each named column must exist in
                ' the grid, or the lookup throws and the catch shows the message.
                .Columns("gl4_name1").DisplayIndex = 0
                .Columns("client_name1").DisplayIndex = 1
                .Columns("client_code1").DisplayIndex = 2
                .Columns("sched_payment1").DisplayIndex = 3
                .Columns("doc_num1").DisplayIndex = 4
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The query is re-run when the search box loses focus, for example on Tab to the grid, rather
    ''' than on each keystroke.
    ''' </summary>
    Private Sub TextBoxSearch_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxSearch.LostFocus
        Call FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' Setting DialogResult closes a form shown with ShowDialog. An empty grid therefore
        ' returns Cancel, and the return properties stay unset.
        If DataGridView.RowCount > 0 Then
            idaccount_register = DataGridView.CurrentRow.Cells("idaccount_register1").Value
            idclient = DataGridView.CurrentRow.Cells("idclient1").Value
            client_code = DataGridView.CurrentRow.Cells("client_code1").Value
            client_name = DataGridView.CurrentRow.Cells("client_name1").Value
            idgl4 = DataGridView.CurrentRow.Cells("idgl41").Value
            gl4_code = DataGridView.CurrentRow.Cells("gl4_code1").Value
            gl4_name = DataGridView.CurrentRow.Cells("gl4_name1").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            sched_payment = DataGridView.CurrentRow.Cells("sched_payment1").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        ' Double-click and Enter both go through ButtonSelect, so the row copy and DialogResult
        ' logic exist in one place.
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            ' Enter on a grid row confirms it in the same way as clicking ButtonSelect.
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub
End Class
