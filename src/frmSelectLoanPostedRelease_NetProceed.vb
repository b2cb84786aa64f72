' Shows the loans for one client and the current project in a grid and hands the chosen row back
' to the caller. The caller sets idclient_pass and opens the form. When the form is first shown it
' builds the adapter and fills the grid, using ProjectID and that client ID as query parameters. A
' button click, a cell double-click or Enter copies the current row into private fields, sets
' DialogResult to OK, and the caller then reads the fields through the *_return properties.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.ComponentModel

Public Class frmSelectLoanPostedRelease_NetProceed
    Private myAdapterLoan As New MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource
    Private pass_idclient As String

    ''' <summary>
    ''' These fields are filled only from the current grid row in ButtonSelectLoan_Click and keep
    ''' their earlier values otherwise, so the caller should read them only after DialogResult.OK.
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

    Public WriteOnly Property idclient_pass()
        Set(ByVal value)
            pass_idclient = value
        End Set
    End Property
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
    Public ReadOnly Property Principal_return()
        Get
            Return Principal1
        End Get
    End Property
    Public ReadOnly Property Interest_return()
        Get
            Return Interest1
        End Get
    End Property
    Public ReadOnly Property Service_fee_return()
        Get
            Return Service_fee1
        End Get
    End Property


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        Set_DataGridview_Properties5(Me.DataGridViewLoan)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus, so focus returns to the search box after
    ''' any switch away.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.TextBoxSearch.Focus()
    End Sub

    Private Sub frmSelectLoanPostedRelease_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            Me.DataGridViewLoan.Focus()
        End If
        ' Keys.Divide is the numeric keypad slash, which jumps back to the search box from the
        ' grid.
        If e.KeyCode = Keys.Divide Then
            Me.TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanPostedRelease_NetProceed_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.DataGridViewLoan.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The load runs on Shown rather than Load, so the query starts after the window first appears;
    ''' DoEvents lets it paint before the call blocks.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            ' FillData_Loan relies on this adapter's SelectCommand having @idproject and @idclient
            ' parameters and would throw on a missing name.
            myAdapterLoan = CreateAdapterCommands_LoanPostedReleased_NetProceed()
            Me.FillData_Loan()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_Loan()
        Try

            ' Clearing first makes each reload replace the rows; otherwise Fill would add rows to
            ' the existing "loan" table.
            myDataSetLoan.Tables.Clear()
            myAdapterLoan.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoan.SelectCommand.Parameters("@idclient").Value = Me.pass_idclient
            myAdapterLoan.Fill(myDataSetLoan, "loan")

            ' After Clear and one Fill, the dataset holds only the "loan" table, so it is
            ' Tables(0).
            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            Me.DataGridViewLoan.DataSource = myBindingSourceLoan


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.LostFocus
        ' Leaving the search box reloads the grid from the database with the same project and
        ' client parameters.
        Me.FillData_Loan()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectLoan.Click
        ' On an empty grid the result is Cancel and the returned fields keep their previous
        ' values.
        If Me.DataGridViewLoan.RowCount > 0 Then
            idloan = Me.DataGridViewLoan.CurrentRow.Cells("idloan1").Value
            doc_num = Me.DataGridViewLoan.CurrentRow.Cells("doc_num1").Value
            idgl4 = Me.DataGridViewLoan.CurrentRow.Cells("idgl41").Value
            gl4_code = Me.DataGridViewLoan.CurrentRow.Cells("gl4_code1").Value
            gl4_name = Me.DataGridViewLoan.CurrentRow.Cells("gl4_name1").Value
            idclient = Me.DataGridViewLoan.CurrentRow.Cells("idclient1").Value
            client_code = Me.DataGridViewLoan.CurrentRow.Cells("client_code1").Value
            client_name = Me.DataGridViewLoan.CurrentRow.Cells("client_name1").Value
            ' Cell values are converted implicitly to String, so the numeric amounts reach the
            ' caller as text.
            Principal1 = Me.DataGridViewLoan.CurrentRow.Cells("principal").Value
            Interest1 = Me.DataGridViewLoan.CurrentRow.Cells("interest").Value
            Service_fee1 = Me.DataGridViewLoan.CurrentRow.Cells("Service_fee").Value
            ' Setting DialogResult on a modal form closes it and returns OK from ShowDialog.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewLoan.CellContentDoubleClick
        ' Double-click and Enter both go through the button so selection has a single path.
        Me.ButtonSelectLoan.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoan.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewLoan)
    End Sub
    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoan.KeyDown
        Dim keyCode As Keys = e.KeyCode
        If (keyCode = Keys.Return) Then
            Me.ButtonSelectLoan.PerformClick()
        End If
    End Sub
    Private Sub DataGridViewLoan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoan.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewLoan)
    End Sub
End Class
