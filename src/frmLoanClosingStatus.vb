' Loads the unclosed released loans of the current project into one table and lets an admin close
' a paid-up one. On Shown and on Refresh a fresh adapter is built, and FillData reloads the table
' and rebinds the grid and navigator through the shared binding source. Closing sets the current
' row's closed flag and writes it back through the adapter's update command, then reloads so the
' closed loan drops out. The search box filters only the rows already loaded and never queries the
' database.
Imports MySql.Data.MySqlClient

''' <summary>
''' Loan Closing Status: the released loans of the project that are not closed yet, with their
''' balance; Close Loan marks the selected paid-up loan closed (as the For Releasing Monitor,
''' frmLoanReleaseStatus, releases posted loans).
''' </summary>
Public Class frmLoanClosingStatus
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            Me.myAdapter = CreateAdapterCommands_LoanClosing()
            FillData()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the tables makes each fill create a new table at index 0. Errors are rethrown, so
    ''' each caller shows its own message.
    ''' </summary>
    Private Sub FillData()
        Try
            Me.myDataSet.Tables.Clear()
            myAdapter.Fill(Me.myDataSet, CStr(0))
            myBindingSource.DataSource = Me.myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function CreateAdapterCommands_LoanClosing() As MySqlDataAdapter
        Dim adp As New MySqlDataAdapter
        ' loan_balance is debits minus credits on the loan's own GL account, from posted and
        ' uncancelled transactions linked through trandet_loan. IFNULL turns a loan with no such
        ' rows into 0, e.g. 10,000 debit and 10,000 credit also give 0.
        adp.SelectCommand = New MySqlCommand("SELECT l.closed, l.posted, l.released, d.doc_num, c.client_code, c.account_name, g.short_name, " &
                " l.total_loan_amount, (SELECT IFNULL(SUM(td.debit),0)-IFNULL(SUM(td.credit),0) FROM trandet td JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet" &
                " JOIN tran t ON td.idtran=t.idtran WHERE tl.idloan=l.idloan AND td.idgl4=l.idgl4 AND t.posted='1' AND t.cancelled='0') AS loan_balance," &
                " l.date_granted, l.maturity, l.doc_date, l.idloan" &
                " FROM loan l" &
                " LEFT JOIN gl4 g ON l.idgl4=g.idgl4" &
                " LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num" &
                " LEFT JOIN client c ON l.idclient=c.idclient" &
                " WHERE l.released=1 AND l.closed=0 AND l.cancelled=0 AND l.idproject=@idproject ORDER BY l.maturity", myConn)
        adp.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        adp.SelectCommand.CommandTimeout = 600
        ' Only idloan and closed come from the row; date_closed is the server's current date at
        ' the time of the update.
        adp.UpdateCommand = New MySqlCommand("UPDATE loan SET closed=@closed, date_closed=CURDATE() WHERE idloan=@idloan", myConn)
        adp.UpdateCommand.Parameters.Add("@idloan", MySqlDbType.Int32, 10, "idloan")
        adp.UpdateCommand.Parameters.Add("@closed", MySqlDbType.Bit, 1, "closed")
        Return adp
    End Function

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor show before the select runs, which may take up to its
            ' 600-second timeout.
            Application.DoEvents()
            Me.myAdapter = CreateAdapterCommands_LoanClosing()
            FillData()
            If myDataSet.Tables(0).Rows.Count > 0 Then
                MsgBox("Refresh done.", MsgBoxStyle.Information, Me.Text)
            Else
                MsgBox("Nothing to display. Refresh done.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCloseLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCloseLoan.Click
        Try
            If DataGridView1.RowCount = 0 OrElse DataGridView1.CurrentRow Is Nothing Then Exit Sub
            ' Users without admin status leave here with no message.
            If gbAdminStatus = False Then Exit Sub
            Dim row As DataRowView = CType(myBindingSource.Current, DataRowView)
            ' Only a paid-up loan is closed: its balance must be zero.
            If Not IsDBNull(row("loan_balance")) AndAlso CDbl(row("loan_balance")) > 0 Then
                MsgBox("Loan has a balance of " & FormatNumber(row("loan_balance"), 2) & ".", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If MsgBox("Close the loan. Continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                row("closed") = True
                Me.myBindingSource.EndEdit()
                ' Update sends every changed row of the table. The reload then removes the closed
                ' loan, because the select keeps only closed=0.
                myAdapter.Update(Me.myDataSet.Tables(0))
                Me.FillData()
                MsgBox("Loan closed successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ToolStripTextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        ' Quotes are doubled for the filter's string literal. Empty text gives patterns of only %,
        ' which match every row with a non-null value in any of the three columns.
        Dim search_string As String = Trim(ToolStripTextBoxSearch.Text).Replace("'", "''")
        search_string = EscapeLikeValue(search_string)
        myBindingSource.Filter = "client_code LIKE '%" & search_string & "%' OR account_name LIKE '%" & search_string & "%' OR doc_num LIKE '%" & search_string & "%'"
    End Sub

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridView1)
    End Sub

End Class
