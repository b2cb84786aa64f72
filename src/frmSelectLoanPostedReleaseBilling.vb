' Lists one client's loans for the current project in a grid and lets the user pick one, handing
' its fields back to the caller. The caller sets idclient_pass before showing the form; the Shown
' handler then builds the adapter and fills the grid with ProjectID and that client id. A click on
' ButtonSelectLoan, a double-click on cell content, and Enter in the grid all go through
' ButtonSelectLoan_Click. That handler copies the current row into private fields read through the
' *_return properties, then sets DialogResult.
Imports MySql.Data.MySqlClient

Public Class frmSelectLoanPostedReleaseBilling

    Private myAdapterLoan As New MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource

    Private pass_idclient As String
    ''' <summary>
    ''' Set only by ButtonSelectLoan_Click and read through the matching *_return properties, so all
    ''' of these stay Nothing unless a row was chosen.
    ''' </summary>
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
    ''' <summary>
    ''' The Object value is converted implicitly when stored in the String field.
    ''' </summary>
    Public WriteOnly Property idclient_pass() As Object
        Set(ByVal value As Object)
            pass_idclient = value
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

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Grid setup runs in the constructor, before any data is bound.
        Set_DataGridview_Properties(DataGridViewLoan, 5, True, False)
    End Sub
    Private Sub frmSelectLoanPostedRelease_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        ' Tab moves focus into the loan grid so the keyboard selection path can be used.
        If e.KeyCode = Keys.Tab Then
            DataGridViewLoan.Focus()
        End If

    End Sub
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()

            ' Replaces the adapter created in the field initializer with one that carries the
            ' select command and its parameters.
            myAdapterLoan = CreateAdapterCommands_LoanPostedReleased_Billing()
            FillData_Loan()
            Me.BackColor = gcSelectionBackColor
            LabelTitle.ForeColor = gcSelectionForeColor

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_Loan()
        Try
            ' Clearing first keeps a repeated Fill from adding rows to the existing "loan" table,
            ' so Tables(0) is always the fresh result.
            myDataSetLoan.Tables.Clear()

            myAdapterLoan.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoan.SelectCommand.Parameters("@idclient").Value = pass_idclient
            myAdapterLoan.Fill(myDataSetLoan, "loan")

            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            DataGridViewLoan.DataSource = myBindingSourceLoan
            BindingNavigatorLoan.BindingSource = myBindingSourceLoan

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillData_Loan()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectLoan.Click
        ' With no rows there is no current row to read, so the dialog closes with Cancel instead.
        If DataGridViewLoan.RowCount > 0 Then
            ' Cells are looked up by grid column name, not by data field name.
            idloan = DataGridViewLoan.CurrentRow.Cells("idloan1").Value
            doc_num = DataGridViewLoan.CurrentRow.Cells("doc_num1").Value
            idgl4 = DataGridViewLoan.CurrentRow.Cells("idgl41").Value
            gl4_code = DataGridViewLoan.CurrentRow.Cells("gl4_code1").Value
            gl4_name = DataGridViewLoan.CurrentRow.Cells("gl4_name1").Value
            idclient = DataGridViewLoan.CurrentRow.Cells("idclient1").Value
            client_code = DataGridViewLoan.CurrentRow.Cells("client_code1").Value
            client_name = DataGridViewLoan.CurrentRow.Cells("client_name1").Value
            Principal1 = DataGridViewLoan.CurrentRow.Cells("principal").Value
            Interest1 = DataGridViewLoan.CurrentRow.Cells("interest").Value
            Service_fee1 = DataGridViewLoan.CurrentRow.Cells("Service_fee").Value

            ' On a modal form, setting DialogResult closes it and returns this value to the
            ' caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    ''' <summary>
    ''' A double-click runs the same path as the select button.
    ''' </summary>
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewLoan.CellContentDoubleClick
        ButtonSelectLoan.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoan.KeyDown
        Select Case e.KeyCode
            ' Enter in the grid runs the same path as the select button.
            Case Keys.Enter
                ButtonSelectLoan.PerformClick()
        End Select
    End Sub
End Class
