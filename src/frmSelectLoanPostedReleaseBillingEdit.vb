' Loads one loan row, with its GL name and document number, into an editable grid each time the
' form is shown. The user can change the amounts, and Select reads them back. The caller must set
' idloan_pass before ShowDialog. Select also looks up the loan's GL info and picks the interest
' and service GL ids according to the loan's diminishing flag. Every edit box the grid opens is
' limited to decimal-number keypresses.
Imports MySql.Data.MySqlClient

''' <summary>
''' Billing: edit the principal, interest and service fee billed for one loan (set idloan_pass
''' before showing). Select hands back the edited amounts with the loan's GL and the interest
''' and service GLs of its loan type, which the billing lines are matched against.
''' </summary>
Public Class frmSelectLoanPostedReleaseBillingEdit
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource

    ''' <summary>
    ''' This is read on every showing, so setting a different id between showings loads the other
    ''' loan.
    ''' </summary>
    Private pass_idloan As Object
    ''' <summary>
    ''' The return fields stay Nothing until Select succeeds, and they keep their values across
    ''' later showings.
    ''' </summary>
    Private idgl4 As Object
    Private principal As Object
    Private interest As Object
    Private service_fee As Object
    Private interest_id As Object
    Private service_id As Object

    Public WriteOnly Property idloan_pass() As Object
        Set(ByVal value As Object)
            pass_idloan = value
        End Set
    End Property
    Public ReadOnly Property Idgl4_return() As Object
        Get
            Return idgl4
        End Get
    End Property
    Public ReadOnly Property Principal_return() As Object
        Get
            Return principal
        End Get
    End Property
    Public ReadOnly Property Interest_return() As Object
        Get
            Return interest
        End Get
    End Property
    Public ReadOnly Property Service_fee_return() As Object
        Get
            Return service_fee
        End Get
    End Property
    Public ReadOnly Property Interest_ID_return() As Object
        Get
            Return interest_id
        End Get
    End Property
    Public ReadOnly Property Service_ID_return() As Object
        Get
            Return service_id
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
        ' Only the three amounts are edited here.
        DataGridView.ReadOnly = False
        ' These settings follow Set_DataGridview_Properties5, so they override whatever it set.
        ' CellSelect lets one amount cell be current for editing.
        DataGridView.SelectionMode = DataGridViewSelectionMode.CellSelect
        principal1.ReadOnly = False
        interest1.ReadOnly = False
        service_fee1.ReadOnly = False
        TextBoxSearch.Visible = False
        Label1.Text = "Edit the amounts, then Select"
        Label2.Text = ""
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectLoanPostedReleaseBillingEdit_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        Try
            Application.DoEvents()
            ' A new command is built on each showing, so AddWithValue never adds a second @idloan
            ' to an older command.
            myAdapter.SelectCommand = New MySqlCommand("SELECT l.idloan, d.doc_num, l.idgl4, g.gl4_name, l.principal, l.interest, l.service_fee, l.diminishing " & _
                "FROM loan l LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num WHERE l.idloan=@idloan", myConn)
            myAdapter.SelectCommand.Parameters.AddWithValue("@idloan", pass_idloan)
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "loan")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            ' When no loan matches the id, the grid is empty and Select returns Cancel.
            If DataGridView.RowCount > 0 Then
                ' Placing the current cell on the principal lets the user type the first amount at
                ' once.
                DataGridView.CurrentCell = DataGridView("principal1", 0)
                DataGridView.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' These two calls commit a cell still in edit mode to the bound row, so the amounts read
        ' below include the last edit.
        Me.Validate()
        myBindingSource.EndEdit()
        If DataGridView.CurrentRow Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        With DataGridView.CurrentRow
            idgl4 = .Cells("idgl41").Value
            ' Appending "" turns DBNull into "", and Val("") is 0. For example, "1500.50" gives
            ' 1500.5 and an empty cell gives 0.
            principal = Val(.Cells("principal1").Value & "")
            interest = Val(.Cells("interest1").Value & "")
            service_fee = Val(.Cells("service_fee1").Value & "")
        End With
        ' A diminishing-rate loan bills its interest and service fee to the loan type's
        ' diminishing accounts.
        Dim glInfo As GL_INFO = GetGLCodeName(idgl4)
        ' The flag is read from the binding source's current row rather than from a grid cell.
        ' With one loaded row, that is the same loan.
        Dim diminishing As Object = CType(myBindingSource.Current, DataRowView).Item("diminishing")
        ' A NULL flag counts as not diminishing. A non-zero value such as 1 picks the _dim codes,
        ' and 0 picks the regular ones.
        If Not IsDBNull(diminishing) AndAlso CBool(diminishing) Then
            interest_id = glInfo.interest_code_dim
            service_id = glInfo.service_code_dim
        Else
            interest_id = glInfo.interest_code
            service_id = glInfo.service_code
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            ' The editing TextBox can be reused from cell to cell. Removing the handler before
            ' adding it keeps it attached once, instead of once per edit.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
        End If
    End Sub

End Class
