' A modal picker that lists posted loan releases for the current project and hands the chosen
' loan's fields back to the caller. When the form is first shown, it builds the adapter and fills
' the grid. Leaving the search box refills the grid, with the search text bound to the
' @client_code parameter as a wildcard pattern. Choosing a row by button, Enter or double-click
' copies the row's cells into private fields and sets DialogResult. The caller should read the
' *_return properties only after an OK result.
Imports MySql.Data.MySqlClient
Public Class frmSelectLoanPostedRelease
    ''' <summary>
    ''' This starts as a bare adapter with no select command; FillData_Loan relies on the Shown
    ''' handler having replaced it with the configured one.
    ''' </summary>
    Private myAdapterLoan As New MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource
    ''' <summary>
    ''' These hold the values of the last selected row and stay Nothing or default until a selection
    ''' succeeds.
    ''' </summary>
    Dim idloan As String
    Dim doc_num As String
    Dim idgl4 As String
    Dim gl4_code As String
    Dim gl4_name As String
    Dim idclient As String
    Dim client_code As String
    Dim client_name As String
    Dim Principal1 As String
    Dim Interest1 As String
    Dim Service_fee1 As String
    Dim Add_on As String
    Dim Service_Add_on As String
    Dim Amort As String
    ''' <summary>
    ''' These are converted with CDec and CBool at selection, unlike the string fields, so a null
    ''' cell in those columns throws there.
    ''' </summary>
    Dim Interest_rate As Decimal
    Dim diminishing2 As Boolean
    Dim declining2 As Boolean

    ''' <summary>
    ''' Every property returns Object, so callers must cast, for example to Decimal for
    ''' Interest_rate_return.
    ''' </summary>
    ReadOnly Property Idloan_return() As Object
        Get
            Return idloan
        End Get
    End Property

    ReadOnly Property doc_num_return() As Object
        Get
            Return doc_num
        End Get
    End Property
    ReadOnly Property Idgl4_return() As Object
        Get
            Return idgl4
        End Get
    End Property
    ReadOnly Property gl4_code_return() As Object
        Get
            Return gl4_code
        End Get
    End Property
    ReadOnly Property gl4_name_return() As Object
        Get
            Return gl4_name
        End Get
    End Property
    ReadOnly Property Idclient_return() As Object
        Get
            Return idclient
        End Get
    End Property
    ReadOnly Property client_code_return() As Object
        Get
            Return client_code
        End Get
    End Property
    ReadOnly Property client_name_return() As Object
        Get
            Return client_name
        End Get
    End Property
    ReadOnly Property Principal_return() As Object
        Get
            Return Principal1
        End Get
    End Property
    ReadOnly Property Interest_return() As Object
        Get
            Return Interest1
        End Get
    End Property
    ReadOnly Property Service_fee_return() As Object
        Get
            Return Service_fee1
        End Get
    End Property
    ReadOnly Property Add_on_return() As Object
        Get
            Return Add_on
        End Get
    End Property
    ReadOnly Property Service_Add_on_return() As Object
        Get
            Return Service_Add_on
        End Get
    End Property
    ReadOnly Property Amort_return() As Object
        Get
            Return Amort
        End Get
    End Property
    ReadOnly Property Interest_rate_return() As Object
        Get
            Return Interest_rate
        End Get
    End Property
    ReadOnly Property diminishing_return() As Object
        Get
            Return diminishing2
        End Get
    End Property
    ReadOnly Property declining_return() As Object
        Get
            Return declining2
        End Get
    End Property
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid styling runs after InitializeComponent because DataGridViewLoan exists only once
    ''' that call has run.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Call Set_DataGridview_Properties5(DataGridViewLoan)
    End Sub
    ''' <summary>
    ''' Each time the form is activated, the search box is focused and its text selected, so typing
    ''' replaces the previous filter.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
        TextBoxSearch.SelectAll()
    End Sub

    Private Sub frmSelectLoanPostedRelease_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridViewLoan.Focus()
        End If
        ' The keypad divide key jumps back to the search box, and Tab moves to the grid.
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            ' DoEvents lets the form paint before the query blocks the UI thread.
            Application.DoEvents()

            myAdapterLoan = CreateAdapterCommands_LoanPostedReleased()
            Call FillData_Loan()
            DataGridViewLoan.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_Loan()
        Try

            ' Clearing the tables makes Fill create a fresh "loan" table instead of merging into
            ' old rows, so Tables(0) below is always the new result.
            myDataSetLoan.Tables.Clear()


            With myAdapterLoan
                .SelectCommand.Parameters("@idproject").Value = ProjectID
                ' The text is wrapped for a substring match; for example, AB becomes %AB%.
                .SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"

                .Fill(myDataSetLoan, "loan")
            End With

            With myBindingSourceLoan
                .DataSource = myDataSetLoan.Tables(0)
            End With

            With DataGridViewLoan
                .DataSource = myBindingSourceLoan
                ' These lines reorder the display only and depend on the query's column aliases; a
                ' missing alias throws and is reported by the Catch below.
                .Columns("gl4_name1").DisplayIndex = 0
                .Columns("doc_date").DisplayIndex = 1
                .Columns("client_code1").DisplayIndex = 2
                .Columns("client_name1").DisplayIndex = 3
                .Columns("doc_num1").DisplayIndex = 4
                .Columns("amortization").DisplayIndex = 5
                .Columns("loan_amount").DisplayIndex = 6
                .Columns("diminishing").DisplayIndex = 7

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.LostFocus
        ' Leaving the box, for example by pressing Tab to reach the grid, reruns the query with
        ' the current text.
        Call FillData_Loan()
    End Sub


    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectLoan.Click
        ' An empty grid sets Cancel, so the caller gets no values instead of an error.
        If DataGridViewLoan.RowCount > 0 Then
            With DataGridViewLoan.CurrentRow
                ' CStr turns a null cell into Nothing for the string fields.
                idloan = CStr(.Cells("idloan1").Value)
                doc_num = CStr(.Cells("doc_num1").Value)
                idgl4 = CStr(.Cells("idgl41").Value)
                gl4_code = CStr(.Cells("gl4_code1").Value)
                gl4_name = CStr(.Cells("gl4_name1").Value)
                idclient = CStr(.Cells("idclient1").Value)
                client_code = CStr(.Cells("client_code1").Value)
                client_name = CStr(.Cells("client_name1").Value)
                Principal1 = CStr(.Cells("principal").Value)
                Interest1 = CStr(.Cells("interest").Value)
                Service_fee1 = CStr(.Cells("Service_fee").Value)
                Add_on = CStr(.Cells("addon").Value)
                Service_Add_on = CStr(.Cells("service_amortize").Value)
                Amort = CStr(.Cells("amortization").Value)
                Interest_rate = CDec(.Cells("interest_rate1").Value)
                diminishing2 = CBool(.Cells("diminishing").Value)
                declining2 = CBool(.Cells("declining").Value)

                ' Setting DialogResult on a modal form closes it and returns OK to ShowDialog.
                Me.DialogResult = DialogResult.OK
            End With
        Else
            ' With no rows, the dialog closes and returns Cancel.
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewLoan.CellContentDoubleClick
        ' Only a double-click on cell content counts, not one on empty cell space, and it routes
        ' through the same selection logic.
        ButtonSelectLoan.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoan.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in the grid selects the current row through the button's handler.
                ButtonSelectLoan.PerformClick()

        End Select
    End Sub
End Class
