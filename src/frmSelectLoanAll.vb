''' <summary>
''' A loan picker dialog: once shown, it loads loans for the current project (the adapter helper is
''' labelled posted and released) into the grid, filtered by the search box text. The user confirms
''' a row with the select button, a cell double-click or Enter in the grid. The row's values go into
''' private fields that the read-only properties expose, and the dialog result becomes OK, so the
''' caller reads the properties after the dialog closes. Tab jumps to the grid and the keypad divide
''' key jumps to the search box.
''' </summary>
Public Class frmSelectLoanAll
    Dim myAdapterLoan As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource

    ''' <summary>
    ''' Set only by ButtonSelectLoan_Click; until a row is confirmed they are Nothing.
    ''' </summary>
    Dim idloan, doc_num, idgl4, gl4_code, gl4_name, idclient, client_code, client_name As String
    Dim Principal1, Interest1, Service_fee1 As String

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

    Public ReadOnly Property Principal_return() As Object
        Get
            Return Principal1
        End Get
    End Property
    Public ReadOnly Property Interest_return() As Object
        Get
            Return Interest1
        End Get
    End Property
    Public ReadOnly Property Service_fee_return() As Object
        Get
            Return Service_fee1
        End Get
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Call ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoan)
        DataGridViewLoan.Dock = DockStyle.Fill

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmSelectLoanPostedRelease_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridViewLoan.Focus()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            ' Lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()

            myAdapterLoan = CreateAdapterCommands_LoanPostedReleased_Straight_Select() 'By Posted and Released


            Call FillData_Loan()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub FillData_Loan()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Clearing first makes Fill create a fresh "loan" table rather than add rows to the
            ' previous result, so Tables(0) is always the latest result.
            myDataSetLoan.Tables.Clear()

            myAdapterLoan.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The trimmed text is wrapped in % wildcards, e.g. " AB1 " becomes "%AB1%"; an empty
            ' box gives "%%".
            myAdapterLoan.SelectCommand.Parameters("@client_code").Value = "%" & Trim(TextBoxSearch.Text) & "%"
            myAdapterLoan.Fill(myDataSetLoan, "loan")
            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            DataGridViewLoan.DataSource = myBindingSourceLoan

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Runs on failure too, so the wait cursor never sticks.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only when the box is left holding text; clearing it and leaving keeps the last
    ''' filtered list.
    ''' </summary>
    Private Sub TextBoxSearch_LostFocus(sender As Object, e As EventArgs) Handles TextBoxSearch.LostFocus
        If TextBoxSearch.Text <> "" Then
            Call FillData_Loan()
        End If

    End Sub

    Private Sub ButtonSelectLoan_Click(sender As Object, e As EventArgs) Handles ButtonSelectLoan.Click
        ' CurrentRow is only read when the grid has rows; an empty grid cancels instead.
        If DataGridViewLoan.RowCount > 0 Then

            idloan = DataGridViewLoan.CurrentRow.Cells("idloan1").Value
            doc_num = DataGridViewLoan.CurrentRow.Cells("doc_num1").Value
            idgl4 = DataGridViewLoan.CurrentRow.Cells("idgl41").Value
            ' Appending "" turns a DBNull cell into an empty string; the other cells are assigned
            ' without that guard.
            gl4_name = DataGridViewLoan.CurrentRow.Cells("gl4_name1").Value & ""
            idclient = DataGridViewLoan.CurrentRow.Cells("idclient1").Value
            client_code = DataGridViewLoan.CurrentRow.Cells("client_code1").Value
            client_name = DataGridViewLoan.CurrentRow.Cells("client_name1").Value

            ' Setting DialogResult on a modally shown form closes it and returns this value to the
            ' caller.
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel

        End If

    End Sub


    Private Sub DataGridViewLoan_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewLoan.CellDoubleClick

        ' Routes double-click through the button so every selection path shares one handler.
        Call ButtonSelectLoan.PerformClick()

    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewLoan.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                ' Enter in the grid confirms the current row the same way as the button.
                Call ButtonSelectLoan.PerformClick()

        End Select
    End Sub

End Class
