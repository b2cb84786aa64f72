' Links a client's posted cash-collection receipts to loans, moves collection lines between loans,
' recomputes loan balances, and closes, reopens or removes loans. FillData_Remittance lists
' receipts that still have unlinked credit lines, and ButtonAddRemittance_Click links those lines
' to the current loan through trandet_loan. TransferCollection repoints selected trandet_loan rows
' from the current loan to another one. After each link change UpdateLoanBalance recomputes the
' affected balances, and then the grids are reloaded. Every command runs on the form's shared
' connection myConn.
Imports MySql.Data.MySqlClient

Partial Public Class frmBalanceEdit

    ''' <summary>
    ''' The client's posted official receipts (collections) that still have lines without a loan
    ''' reference: the OR numbers a remittance can be added from to the current loan.
    ''' </summary>
    Private Sub FillData_Remittance()
        Dim mycmd As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        Dim dt As New DataTable
        Try
            ' With no client chosen, the method exits before binding, so the combo box keeps
            ' whatever list it had before.
            If Client_ID = 0 Then Exit Sub
            mycmd.Connection = myConn
            ' DISTINCT gives one entry per receipt, however many lines qualify. Each LEFT JOIN
            ' paired with IS NULL keeps only credit lines that link to neither a loan nor an
            ' account. A receipt leaves this list once every such client credit line is linked.
            mycmd.CommandText = "SELECT DISTINCT t.idtran, d.doc_num FROM tran t " & _
                "JOIN trandet td ON t.idtran=td.idtran " & _
                "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                "LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                "LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                "WHERE t.idproject=@idproject AND t.iddoc_type=@iddoc_type AND t.posted=1 AND t.cancelled=0 " & _
                "AND td.idclient=@idclient AND td.credit>0 AND tl.idtrandet_loan IS NULL AND ta.idtrandet_account IS NULL " & _
                "ORDER BY d.doc_num"
            mycmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' The collection document type id is looked up by its name on every fill.
            mycmd.Parameters.AddWithValue("@iddoc_type", GetDocTypeID("CASH COLLECTION"))
            mycmd.Parameters.AddWithValue("@idclient", Client_ID)
            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(dt)

            ' Binding idtran as the value makes SelectedValue in ButtonAddRemittance_Click a
            ' transaction id, not the OR number shown.
            With ComboBoxRemittanceNumber
                .DataSource = dt
                .DisplayMember = "doc_num"
                .ValueMember = "idtran"
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen OR's unreferenced lines of this client on the loan's account become payments of
    ''' the current loan (trandet_loan).
    ''' </summary>
    Private Sub ButtonAddRemittance_Click(sender As Object, e As EventArgs) Handles ButtonAddRemittance.Click
        Dim mycmd As New MySqlCommand
        Try
            If DataGridViewLoans.CurrentRow Is Nothing Then Exit Sub
            If ComboBoxRemittanceNumber.SelectedValue Is Nothing Then Exit Sub
            Dim idloan As String = DataGridViewLoans.CurrentRow.Cells("idloan").Value & ""
            ' The loan's idgl4 limits the insert to receipt lines posted on this loan's own
            ' account.
            Dim idgl4 As String = DataGridViewLoans.CurrentRow.Cells("idgl4").Value & ""
            If MsgBox("Add OR " & ComboBoxRemittanceNumber.Text & " to this loan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Text) = MsgBoxResult.No Then Exit Sub

            mycmd.Connection = myConn
            ' INSERT ... SELECT links every qualifying line in one statement, and the IS NULL
            ' check skips lines already linked. For example, a receipt with two client credit
            ' lines on this loan's account and one on another account links two. The third line
            ' stays unlinked, so the receipt stays in the list.
            mycmd.CommandText = "INSERT INTO trandet_loan (idtrandet, idloan) " & _
                "SELECT td.idtrandet, @idloan FROM trandet td " & _
                "LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet " & _
                "WHERE td.idtran=@idtran AND td.idclient=@idclient AND td.idgl4=@idgl4 AND td.credit>0 AND tl.idtrandet_loan IS NULL"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.Parameters.AddWithValue("@idtran", ComboBoxRemittanceNumber.SelectedValue)
            mycmd.Parameters.AddWithValue("@idclient", Client_ID)
            mycmd.Parameters.AddWithValue("@idgl4", idgl4)
            ' A count of zero means nothing was inserted, so the balance and the lists are left as
            ' they were.
            If mycmd.ExecuteNonQuery() = 0 Then
                MsgBox("No collection line of this loan's account in that OR.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            ' The balance is updated first, then the details. The receipt list is refilled last,
            ' so a fully linked OR drops out of it.
            UpdateLoanBalance(idloan)
            FillDataLoansDetails()
            FillData_Remittance()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The collection lines selected in the loan's details (transfer mode) move to the loan chosen
    ''' in the Loan Number list.
    ''' </summary>
    Private Sub TransferCollection()
        Dim mycmd As New MySqlCommand
        Try
            If DataGridViewLoans.CurrentRow Is Nothing Then Exit Sub
            If ComboBoxLoanNumber.SelectedValue Is Nothing Then Exit Sub
            Dim idloan_from As String = DataGridViewLoans.CurrentRow.Cells("idloan").Value & ""
            Dim idloan_to As String = ComboBoxLoanNumber.SelectedValue & ""
            ' The ids are compared as strings, taken from the grid cell and the combo box value.
            If idloan_from = idloan_to Then
                MsgBox("Choose another loan.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            If DataGridViewLoansDetails.SelectedRows.Count = 0 Then
                MsgBox("Select the collection lines to transfer.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            mycmd.Connection = myConn
            ' The idloan_from condition moves a line only if it is still on the source loan. A row
            ' changed elsewhere in the meantime updates 0 rows and adds nothing to moved.
            mycmd.CommandText = "UPDATE trandet_loan SET idloan=@idloan_to WHERE idtrandet=@idtrandet AND idloan=@idloan_from"
            Dim moved As Integer = 0
            For Each r As DataGridViewRow In DataGridViewLoansDetails.SelectedRows
                ' Only collections (OR lines) are moved; the loan's own release stays.
                If (r.Cells("doc_type").Value & "") <> "OR" Then Continue For
                If IsDBNull(r.Cells("idtrandet").Value) Then Continue For
                ' One command is reused, so the parameters are cleared and rebuilt for each
                ' selected row.
                mycmd.Parameters.Clear()
                mycmd.Parameters.AddWithValue("@idloan_to", idloan_to)
                mycmd.Parameters.AddWithValue("@idtrandet", r.Cells("idtrandet").Value)
                mycmd.Parameters.AddWithValue("@idloan_from", idloan_from)
                moved += mycmd.ExecuteNonQuery()
            Next
            ' Both balances are recomputed, because the lines left one loan and joined the other.
            UpdateLoanBalance(idloan_from)
            UpdateLoanBalance(idloan_to)
            MsgBox(moved & " line(s) transferred.", MsgBoxStyle.Information, Text)
            ' Unchecking fires CheckedChanged, which restores single-cell selection and disables
            ' the transfer controls before the grids reload.
            CheckBoxTransferMode.Checked = False
            FillDataLoans()
            FillDataLoansDetails()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The loan's balance column follows its posted lines (debits less credits).
    ''' </summary>
    Private Sub UpdateLoanBalance(ByVal idloan As String)
        Dim mycmd As New MySqlCommand
        mycmd.Connection = myConn
        mycmd.CommandText = "UPDATE loan SET loan_balance=(SELECT IFNULL(SUM(td.debit),0)-IFNULL(SUM(td.credit),0) " & _
            "FROM trandet_loan tl JOIN trandet td ON tl.idtrandet=td.idtrandet JOIN tran t ON td.idtran=t.idtran " & _
            "JOIN loan l2 ON l2.idloan=tl.idloan " & _
            "WHERE tl.idloan=@idloan AND t.posted=1 AND t.cancelled=0 AND td.idgl4=l2.idgl4) WHERE idloan=@idloan"
        mycmd.Parameters.AddWithValue("@idloan", idloan)
        mycmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Transfer mode: whole detail lines are selected (several at once) for Transfer Collection;
    ''' otherwise single cells are edited.
    ''' </summary>
    Private Sub CheckBoxTransferMode_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTransferMode.CheckedChanged
        With DataGridViewLoansDetails
            ' Full-row multi-select lets TransferCollection read whole rows through SelectedRows.
            If CheckBoxTransferMode.Checked Then
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = True
            Else
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .MultiSelect = False
            End If
        End With
        ButtonTransferCollection.Enabled = CheckBoxTransferMode.Checked
        ComboBoxLoanNumber.Enabled = CheckBoxTransferMode.Checked
        ' The target-loan list is loaded only when the mode is switched on.
        If CheckBoxTransferMode.Checked Then FillComboBoxLoanNumber()
    End Sub

    Private Sub ButtonCloseLoan_Click(sender As Object, e As EventArgs) Handles ButtonCloseLoan.Click
        ' Closing acts on the active-loans grid and reopening acts on the history grid, which
        ' share SetLoanClosed.
        SetLoanClosed(DataGridViewLoans, True)
    End Sub

    Private Sub ButtonMakeActive_Click(sender As Object, e As EventArgs) Handles ButtonMakeActive.Click
        SetLoanClosed(DataGridViewLoanHistory, False)
    End Sub

    ''' <summary>
    ''' Closes the current loan (it goes to the loan history) or makes a closed one active again.
    ''' </summary>
    Private Sub SetLoanClosed(ByVal grid As DataGridView, ByVal closed As Boolean)
        Dim mycmd As New MySqlCommand
        Try
            If grid.CurrentRow Is Nothing Then Exit Sub
            Dim idloan As String = grid.CurrentRow.Cells("idloan").Value & ""
            If idloan = "" Then Exit Sub
            If MsgBox(If(closed, "Close this loan?", "Make this loan active?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Text) = MsgBoxResult.No Then Exit Sub
            mycmd.Connection = myConn
            mycmd.CommandText = "UPDATE loan SET closed=@closed, date_closed=@date_closed WHERE idloan=@idloan"
            mycmd.Parameters.AddWithValue("@closed", closed)
            ' Closing stamps the server's date as yyyy-MM-dd, and reopening clears date_closed to
            ' NULL.
            mycmd.Parameters.AddWithValue("@date_closed", If(closed, CObj(Format(GetServerDate(), "yyyy-MM-dd")), DBNull.Value))
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            mycmd.ExecuteNonQuery()
            ' Both grids reload, because the loan moves from one list to the other.
            FillDataLoans()
            FillDataLoanHistory()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current loan when nothing was posted to it yet (no lines reference it).
    ''' </summary>
    Private Sub ButtonRemoveAccount_Click(sender As Object, e As EventArgs) Handles ButtonRemoveAccount.Click
        Dim mycmd As New MySqlCommand
        Try
            If DataGridViewLoans.CurrentRow Is Nothing Then Exit Sub
            Dim idloan As String = DataGridViewLoans.CurrentRow.Cells("idloan").Value & ""
            If idloan = "" Then Exit Sub
            mycmd.Connection = myConn
            ' Any trandet_loan link blocks removal, posted or not.
            mycmd.CommandText = "SELECT COUNT(*) FROM trandet_loan WHERE idloan=@idloan"
            mycmd.Parameters.AddWithValue("@idloan", idloan)
            If CInt(mycmd.ExecuteScalar()) > 0 Then
                MsgBox("The loan has transactions; close it instead.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            ' DefaultButton2 makes No the default answer.
            If MsgBox("Remove this loan?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then Exit Sub
            ' The same command is reused, so its @idloan parameter still applies to the DELETE.
            mycmd.CommandText = "DELETE FROM loan WHERE idloan=@idloan"
            mycmd.ExecuteNonQuery()
            FillDataLoans()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
