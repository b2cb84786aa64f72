' Shows the account register rows for one register id in an editable grid. The user can change the
' scheduled payment there, and the caller reads the chosen row back through the read-only
' properties. The caller sets the id through idaccount_register_pass before showing the form,
' because the rows are loaded on Shown. The select button first saves any grid edits through the
' same adapter that loaded the rows, then copies the current row into the fields behind the
' _return properties.
Imports MySql.Data.MySqlClient

Public Class frmSelectAccountRegisterBillingEdit
    ''' <summary>
    ''' Replaced on Shown by the adapter from CreateAdapterCommands_AccountSelect_BillingEdit, so
    ''' the Fill and the later Update share its commands.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    Private pass_idclient As String
    Private pass_idaccount_register As String
    ''' <summary>
    ''' These fields stay Nothing unless the select button runs while the grid has rows.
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

    Public WriteOnly Property idclient_pass()
        Set(ByVal value)
            pass_idclient = value
        End Set
    End Property
    Public WriteOnly Property idaccount_register_pass()
        Set(ByVal value)
            pass_idaccount_register = value
        End Set
    End Property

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


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        '---------------------------------------
        Set_DataGridview_Properties(DataGridView, 5, False, False)
    End Sub
    Private Sub frmSelectAccountRegister_KeyDown(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()

            myAdapter = CreateAdapterCommands_AccountSelect_BillingEdit()
            FillData()

            DataGridView.Focus()
            ' Puts the cursor on the schedule payment cell so it can be typed into at once. With
            ' no rows, CurrentRow is Nothing and the message box reports the resulting exception.
            DataGridView.CurrentCell = DataGridView("sched_payment1", DataGridView.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Without clearing, a second Fill would add rows to the existing account table instead
            ' of replacing them.
            myDataSet.Tables.Clear()

            myAdapter.SelectCommand.Parameters("@idaccount_register").Value = pass_idaccount_register
            myAdapter.Fill(myDataSet, "account")

            ' The grid and the navigator share one BindingSource, so both follow the same current
            ' row.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource

            BindingNavigator.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' Validate and EndEdit push a cell edit that is still in progress into the DataTable, so
        ' HasChanges and Update see the value just typed.
        Me.Validate()
        myBindingSource.EndEdit()

        If myDataSet.HasChanges() Then
            myAdapter.Update(myDataSet.Tables(0))
            MsgBox("Schedule payment updated.", MsgBoxStyle.Information, Me.Text)
        End If

        ' Setting DialogResult closes the modal form. OK tells the caller that the _return
        ' properties hold the current row, and Cancel means nothing was chosen.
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

            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control across its columns. The handler is therefore
    ''' removed first so it never stacks, then added back only while the schedule payment cell is
    ''' being edited, which limits that column to decimal input.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim TextBox As System.Windows.Forms.TextBox

            With DataGridView
                TextBox = CType(e.Control, System.Windows.Forms.TextBox)
                RemoveHandler TextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("sched_payment1").Selected Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With

        End If
    End Sub

End Class
