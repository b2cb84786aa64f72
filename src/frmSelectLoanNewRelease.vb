' A picker dialog that lists the current project's loans, narrowed by a search fragment, and hands
' the chosen row's fields back to its caller. When the form is first shown it gets a data adapter
' from ModuleCommands and fills the grid. Leaving the search box refills the grid through the same
' adapter. Choosing a row, by button, Enter or double-click, copies its cells into private fields
' and sets DialogResult. The caller then reads those fields through the read-only *_return
' properties, which stay Nothing until a selection succeeds.
Imports MySql.Data.MySqlClient
Public Class frmSelectLoanNewRelease

    Private myAdapterLoan As New MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource

    ''' <summary>
    ''' This field and the ones below it are written only by ButtonSelectLoan_Click, so a caller
    ''' should read them only after an OK result.
    ''' </summary>
    Private terms As String
    Public ReadOnly Property terms_return
        Get
            Return terms
        End Get
    End Property

    Private idloan As String
    Public ReadOnly Property Idloan_return
        Get
            Return idloan
        End Get
    End Property

    Private doc_num As String
    Public ReadOnly Property doc_num_return
        Get
            Return doc_num
        End Get
    End Property

    Private idgl4 As String
    Public ReadOnly Property Idgl4_return
        Get
            Return idgl4
        End Get
    End Property

    Private gl4_code As String
    Public ReadOnly Property gl4_code_return
        Get
            Return gl4_code
        End Get
    End Property

    Private gl4_name As String
    Public ReadOnly Property gl4_name_return
        Get
            Return gl4_name
        End Get
    End Property

    Private idclient As String
    Public ReadOnly Property Idclient_return
        Get
            Return idclient
        End Get
    End Property

    Private client_code As String
    Public ReadOnly Property client_code_return
        Get
            Return client_code
        End Get
    End Property

    Private client_name As String
    Public ReadOnly Property client_name_return
        Get
            Return client_name
        End Get
    End Property


    Private Principal1 As String
    Public ReadOnly Property Principal_return
        Get
            Return Principal1
        End Get
    End Property

    Private Interest1 As String
    Public ReadOnly Property Interest_return
        Get
            Return Interest1
        End Get
    End Property

    Private Service_fee1 As String
    Public ReadOnly Property Service_fee_return
        Get
            Return Service_fee1
        End Get
    End Property

    Private Loan_Amount1 As String
    Public ReadOnly Property Loan_Amount_return
        Get
            Return Loan_Amount1
        End Get
    End Property

    ''' <summary>
    ''' This is the one returned value with a null check. A database null becomes an empty string
    ''' rather than Nothing.
    ''' </summary>
    Private idLoan_Charges_type1 As String
    Public ReadOnly Property idLoan_Charges_type_return
        Get
            Return idLoan_Charges_type1
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoan)
    End Sub

    ''' <summary>
    ''' This runs each time the form becomes active, so the cursor returns to the search box rather
    ''' than staying in the grid.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmSelectLoanPostedRelease_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Tab jumps to the grid, and the numeric keypad's divide key jumps back to the search box.
        If (e.KeyCode = Keys.Tab) Then
            DataGridViewLoan.Focus()
        End If

        If (e.KeyCode = Keys.Divide) Then
            TextBoxSearch.Focus()
        End If

    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Pending window messages, such as painting, are handled before the blocking query
            ' starts.
            System.Windows.Forms.Application.DoEvents()
            myAdapterLoan = ModuleCommands.CreateAdapterCommands_LoanNewReleased
            FillData_Loan()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Loan()
        Try
            ' The old table is dropped so that Fill builds a fresh "loan" table at index 0.
            ' Without this, Fill would merge rows into the existing table.
            myDataSetLoan.Tables.Clear()
            myAdapterLoan.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The search text is wrapped in % wildcards, so "12" becomes "%12%", and an empty box
            ' gives "%%".
            myAdapterLoan.SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"
            myAdapterLoan.Fill(myDataSetLoan, "loan")
            ' Tables(0) is the "loan" table, because the clear above leaves it as the only table.
            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            DataGridViewLoan.DataSource = myBindingSourceLoan
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The refill also fires when Tab moves focus to the grid, so the grid always reflects the last
    ''' search text.
    ''' </summary>
    Private Sub TextBoxSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.LostFocus
        FillData_Loan()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectLoan.Click
        ' With no rows, setting Cancel closes the dialog and none of the return fields is filled.
        If (DataGridViewLoan.RowCount > 0) Then
            ' Cell values are converted implicitly to String as they are stored.
            idloan = DataGridViewLoan.CurrentRow.Cells("idloan1").Value
            doc_num = DataGridViewLoan.CurrentRow.Cells("doc_num1").Value
            idgl4 = DataGridViewLoan.CurrentRow.Cells("idgl41").Value
            gl4_code = DataGridViewLoan.CurrentRow.Cells("gl4_code1").Value
            gl4_name = DataGridViewLoan.CurrentRow.Cells("gl4_name1").Value
            idclient = DataGridViewLoan.CurrentRow.Cells("idclient1").Value
            client_code = DataGridViewLoan.CurrentRow.Cells("client_code1").Value
            client_name = DataGridViewLoan.CurrentRow.Cells("client_name1").Value

            Loan_Amount1 = DataGridViewLoan.CurrentRow.Cells("loan_amount").Value

            Principal1 = DataGridViewLoan.CurrentRow.Cells("principal").Value
            Interest1 = DataGridViewLoan.CurrentRow.Cells("interest").Value
            Service_fee1 = DataGridViewLoan.CurrentRow.Cells("Service_fee").Value

            terms = DataGridViewLoan.CurrentRow.Cells("terms1").Value

            If (IsDBNull(DataGridViewLoan.CurrentRow.Cells("idloan_charges_type").Value) = False) Then
                idLoan_Charges_type1 = DataGridViewLoan.CurrentRow.Cells("idloan_charges_type").Value
            Else
                idLoan_Charges_type1 = ""
            End If

            ' Setting OK closes a dialog opened with ShowDialog and tells the caller that the
            ' fields above are populated.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' The double-click and the Enter key both go through PerformClick, so the selection logic
    ''' exists only in ButtonSelectLoan_Click.
    ''' </summary>
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewLoan.CellContentDoubleClick
        ButtonSelectLoan.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoan.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelectLoan.PerformClick()
        End Select
    End Sub

End Class
