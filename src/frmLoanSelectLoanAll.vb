''' <summary>
''' Lists the current project's loans in a grid and hands the chosen loan to a loan application
''' window. When the form is first shown, it builds the adapter, fills the grid and opens that
''' application window as an MDI child. The search box narrows the list by client code. Picking a
''' row by button, double-click or Enter copies its loan id and client code into the application
''' window and brings that window forward.
''' </summary>
Public Class frmLoanSelectLoanAll


    Private idloan, doc_num, idgl4, gl4_code, gl4_name As String
    Private idclient, client_code, client_name As String
    Private Principal1, Interest1, Service_fee1 As String

    Public ReadOnly Property Idloan_return
        Get
            Return (idloan)
        End Get
    End Property

    Public ReadOnly Property doc_num_return
        Get
            Return (doc_num)
        End Get
    End Property
    Public ReadOnly Property Idgl4_return
        Get
            Return (idgl4)
        End Get
    End Property

    Public ReadOnly Property gl4_code_return
        Get
            Return (gl4_code)
        End Get
    End Property

    Public ReadOnly Property gl4_name_return
        Get
            Return (gl4_name)
        End Get
    End Property

    Public ReadOnly Property Idclient_return
        Get
            Return (idclient)
        End Get
    End Property

    Public ReadOnly Property client_code_return
        Get
            Return (client_code)
        End Get
    End Property

    Public ReadOnly Property client_name_return
        Get
            Return (client_name)
        End Get
    End Property
    Public ReadOnly Property Principal_return
        Get
            Return (Principal1)
        End Get
    End Property

    Public ReadOnly Property Interest_return
        Get
            Return (Interest1)
        End Get
    End Property
    Public ReadOnly Property Service_fee_return
        Get
            Return (Service_fee1)
        End Get
    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Dim myAdapterLoan As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource
    ''' <summary>
    ''' Created along with this picker and shown from Shown. The select handler may replace it with
    ''' an open child of the same type once it has been disposed.
    ''' </summary>
    Dim fLoanApplicationStraight As New frmLoanApplicationStraight2New

    ''' <summary>
    ''' Holds the last selection. Despite its name, Client_ID is filled from the client_code1 cell.
    ''' </summary>
    Private Loan_ID As String = Nothing
    Private Client_ID As String = Nothing

    Sub New()



        ' This call is required by the designer.
        InitializeComponent()

        ' The shared grid settings are applied before docking, so the fill dock is set last.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoan)

        DataGridViewLoan.Dock = DockStyle.Fill

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Tab jumps to the grid and the numeric keypad's divide key jumps to the search box, so the
    ''' list can be driven from the keyboard.
    ''' </summary>
    Private Sub frmSelectLoanPostedRelease_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridViewLoan.Focus()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try

            ' Lets pending paint messages run so the window appears before the query blocks it.
            Application.DoEvents()

            ' The adapter is built here rather than in the constructor. FillData_Loan sets
            ' parameters on its SelectCommand, so this must run first.
            myAdapterLoan = CreateAdapterCommands_LoanPostedReleased_Straight_Select()

            FillData_Loan()

            fLoanApplicationStraight.MdiParent = MDIParent1

            fLoanApplicationStraight.Show()


        Catch ex As System.Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub FillData_Loan()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Dropping the old table keeps Fill from adding rows to the previous result, so
            ' Tables(0) is always the fresh "loan" table.
            myDataSetLoan.Tables.Clear()

            myAdapterLoan.SelectCommand.Parameters("@idproject").Value = ProjectID

            ' The search text is trimmed and wrapped in wildcards. For example, "  AB1 " becomes
            ' "%AB1%", and an empty box gives "%%".
            myAdapterLoan.SelectCommand.Parameters("@client_code").Value = "%" & Trim(TextBoxSearch.Text) & "%"

            myAdapterLoan.Fill(myDataSetLoan, "loan")

            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)



            DataGridViewLoan.DataSource = myBindingSourceLoan

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads only when the box holds text. Clearing it and leaving does not bring back the full
    ''' list until another search runs.
    ''' </summary>
    Private Sub TextBoxSearch_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxSearch.LostFocus
        If TextBoxSearch.Text <> "" Then
            FillData_Loan()
        End If

    End Sub

    Private Sub ButtonSelectLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectLoan.Click

        ' Without a current row, for example on an empty result, no selection is made.
        If DataGridViewLoan.CurrentRow Is Nothing Then Exit Sub

        Loan_ID = DataGridViewLoan.CurrentRow.Cells("idloan1").Value

        Client_ID = DataGridViewLoan.CurrentRow.Cells("client_code1").Value

        For Each F As Form In MDIParent1.MdiChildren

            ' The MDI child is matched by its caption, but the values go to the window this form
            ' created, or to the matched one when that window has been closed. If no child has
            ' that caption, the chosen loan is not handed on.
            If F.Text = "Loan Application New" AndAlso TypeOf F Is frmLoanApplicationStraight2New Then
                If fLoanApplicationStraight.IsDisposed Then fLoanApplicationStraight = CType(F, frmLoanApplicationStraight2New)

                fLoanApplicationStraight.Client_ID_pass = Client_ID
                fLoanApplicationStraight.Loan_ID_pass = Loan_ID

                fLoanApplicationStraight.Show()
                fLoanApplicationStraight.Focus()
                fLoanApplicationStraight.BringToFront()

                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Double-click and Enter both go through the button, so all selection logic stays in one
    ''' handler.
    ''' </summary>
    Private Sub DataGridViewLoan_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewLoan.CellDoubleClick

        ButtonSelectLoan.PerformClick()

    End Sub

    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewLoan.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                ButtonSelectLoan.PerformClick()


        End Select

    End Sub

End Class
