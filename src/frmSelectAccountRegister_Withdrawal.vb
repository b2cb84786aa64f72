' Provides a lookup form for choosing an account register row for a withdrawal. When the form is
' shown it builds the adapter, then fills the grid with rows for the current project whose search
' value matches the text box; leaving the text box runs the query again. Selecting a row by
' button, double-click or Enter copies its cells into private fields and closes with OK. The
' caller then reads those fields through the read-only properties.
Imports MySql.Data.MySqlClient

Public Class frmSelectAccountRegister_Withdrawal
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    Public ReadOnly Property idaccount_register_return()
        Get
            Return idaccount_register
        End Get
    End Property

    Dim idaccount_register As String

    Public ReadOnly Property doc_num_return()
        Get
            Return doc_num
        End Get
    End Property

    Dim doc_num As String

    Public ReadOnly Property Idgl4_return()
        Get
            Return idgl4
        End Get
    End Property

    Dim idgl4 As String

    Public ReadOnly Property gl4_code_return()
        Get
            Return gl4_code
        End Get
    End Property

    Dim gl4_code As String

    Public ReadOnly Property gl4_name_return()
        Get
            Return gl4_name
        End Get
    End Property

    Dim gl4_name As String

    Public ReadOnly Property idclient_return()
        Get
            Return idclient
        End Get
    End Property

    Dim idclient As String

    Public ReadOnly Property client_code_return()
        Get
            Return client_code
        End Get
    End Property

    Dim client_code As String

    Public ReadOnly Property client_name_return()
        Get
            Return client_name
        End Get
    End Property

    Dim client_name As String

    Public ReadOnly Property sched_payment_return()
        Get
            Return sched_payment
        End Get
    End Property

    Dim sched_payment As String

    Public ReadOnly Property holdout_return()
        Get
            Return holdout
        End Get
    End Property

    Dim holdout As String

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    'Constructor
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView)
    End Sub

    ''' <summary>
    ''' Runs each time the form is activated, so the previous search text is selected and typing
    ''' replaces it.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
        TextBoxSearch.SelectAll()
    End Sub

    Private Sub frmSelectAccountRegister_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode() = Keys.Tab Then
            DataGridView.Focus()
        End If
        ' The numeric keypad divide key returns focus to the search box, while Tab sends it to the
        ' results grid.
        If e.KeyCode() = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the query runs.
            Application.DoEvents()

            'Get Table from Database
            myAdapter = ModuleCommands.CreateAdapterCommands_AccountSelect_Withdrawal()

            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub FillData()
        Try
            'Get Table from Database
            myDataSet.Tables.Clear()

            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The search text is wrapped in percent signs. Typing ab sends %ab%, and an empty box
            ' sends %%.
            myAdapter.SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "account")

            'Populate BindingSource
            myBindingSource.DataSource = myDataSet.Tables(0)

            'Bind BindingSource to DataGridView
            DataGridView.DataSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.LostFocus
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' With no rows there is nothing to read, so the form closes with Cancel and the fields
        ' keep their earlier values.
        If DataGridView.RowCount > 0 Then
            idaccount_register = DataGridView.CurrentRow.Cells("idaccount_register1").Value
            idclient = DataGridView.CurrentRow.Cells("idclient1").Value
            client_code = DataGridView.CurrentRow.Cells("client_code1").Value
            client_name = DataGridView.CurrentRow.Cells("client_name1").Value
            idgl4 = DataGridView.CurrentRow.Cells("idgl41").Value
            gl4_code = DataGridView.CurrentRow.Cells("gl4_code1").Value
            gl4_name = DataGridView.CurrentRow.Cells("gl4_name1").Value
            doc_num = DataGridView.CurrentRow.Cells("doc_num1").Value
            holdout = DataGridView.CurrentRow.Cells("hold_out").Value
            ' Setting DialogResult closes a form shown with ShowDialog and hands OK back to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' A double-click goes through the same selection code as the button.
    ''' </summary>
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        ' Enter selects the current row in the same way, and every other key keeps the grid's
        ' default behaviour.
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
            Case Else
        End Select
    End Sub

End Class
