' Lists loan rows for one housing GL4 id and the current project, and hands the row the user picks
' back to the calling form. The caller sets idgl4_housing_pass before showing the form. On Shown
' the adapter is built from that id and FillData_Loan runs; each later refill is filtered by the
' search box. Choosing a row with the button, Enter or a double-click copies the current row's
' loan, document, GL4 and client values into private fields, sets DialogResult to OK and exposes
' them through the read-only *_return properties.
Imports MySql.Data.MySqlClient

Public Class frmSelectLoan_Housing

    Private myAdapterLoan As New MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource
    ''' <summary>
    ''' Holds the GL4 id passed in by the caller; it is read only when the form is first shown, so
    ''' changing it afterwards has no effect on the query.
    ''' </summary>
    Private idgl4_housing As String
    Private idloan As String
    Private doc_num As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String
    Private idclient As String
    Private client_code As String
    Private client_name As String
    Private Principal1 As String
    Private Interest1 As String
    Private Service_fee1 As String


#Region "SUBs and FUNCTIONs"
    ''' <summary>
    ''' Must be assigned before the form is shown, because the adapter is built from this value in
    ''' the Shown handler; the Object is converted implicitly to String.
    ''' </summary>
    Public WriteOnly Property idgl4_housing_pass() As Object
        Set(ByVal value As Object)
            idgl4_housing = value
        End Set
    End Property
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
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

#Region ""
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(DataGridViewLoan, 10, True, False)
        DataGridViewLoan.Dock = DockStyle.Fill

    End Sub
    ''' <summary>
    ''' Tab moves focus to the grid, and the numeric keypad divide key jumps to the search box.
    ''' </summary>
    Private Sub frmSelectLoanPostedRelease_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Tab Then
            DataGridViewLoan.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Building the adapter here rather than in New lets the id set after construction take effect;
    ''' DoEvents first lets the form paint before the query runs. On failure the message is shown
    ''' and the grid stays empty.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            myAdapterLoan = CreateAdapterCommands_LoanPostedReleased_Housing(idgl4_housing)
            FillData_Loan()

            Me.BackColor = gcSelectionBackColor
            LabelTitle.ForeColor = gcSelectionForeColor

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub FillData_Loan()
        Try

            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Dropping the old table makes each search replace the previous results instead of
            ' appending to them.
            myDataSetLoan.Tables.Clear()

            myAdapterLoan.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The text is trimmed and wrapped in wildcards, so typing " 105 " sends "%105%".
            myAdapterLoan.SelectCommand.Parameters("@client_code").Value = "%" & Trim(TextBoxSearch.Text) & "%"

            'TO EXECUTE SELECT COMMAND
            myAdapterLoan.Fill(myDataSetLoan, "loan")

            'APPLY TO BINDING SOURCE     
            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

            'APPLY TO DATAGRID
            DataGridViewLoan.DataSource = myBindingSourceLoan

            'APPLY TO BINDINGNAVIGATOR
            BindingNavigatorLoan.BindingSource = myBindingSourceLoan


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' An emptied search box does not trigger a refill, so the last filtered list stays until a
    ''' non-empty search is entered.
    ''' </summary>
    Private Sub TextBoxSearch_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxSearch.LostFocus
        If TextBoxSearch.Text <> "" Then
            FillData_Loan()
        End If

    End Sub
    Private Sub ButtonSelectLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectLoan.Click

        ' With no rows the dialog closes as Cancel, and the return properties keep whatever they
        ' held before.
        If DataGridViewLoan.RowCount > 0 Then

            ' The cell names refer to the grid's column names, which carry a trailing 1 and must
            ' match the grid's designer columns.
            idloan = DataGridViewLoan.CurrentRow.Cells("idloan1").Value
            doc_num = DataGridViewLoan.CurrentRow.Cells("doc_num1").Value
            idgl4 = DataGridViewLoan.CurrentRow.Cells("idgl41").Value
            idclient = DataGridViewLoan.CurrentRow.Cells("idclient1").Value
            client_code = DataGridViewLoan.CurrentRow.Cells("client_code1").Value
            client_name = DataGridViewLoan.CurrentRow.Cells("client_name1").Value
            ' Setting DialogResult on a modally shown form closes it and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub
    Private Sub DataGridViewLoan_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewLoan.CellContentDoubleClick


    End Sub
    Private Sub DataGridViewLoan_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewLoan.CellDoubleClick
        ' Double-click and Enter both go through the button, so there is only one selection path.
        ButtonSelectLoan.PerformClick()
    End Sub
    Private Sub DataGridViewLoan_GotFocus(sender As Object, e As System.EventArgs) Handles DataGridViewLoan.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewLoan)
    End Sub
    Private Sub DataGridViewLoan_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoan.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelectLoan.PerformClick()

        End Select
    End Sub
    Private Sub DataGridViewLoan_LostFocus(sender As Object, e As System.EventArgs) Handles DataGridViewLoan.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewLoan)
    End Sub

#End Region

End Class
