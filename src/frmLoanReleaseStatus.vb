' Lists the current project's loans that are not yet released, and lets the user mark a posted
' loan as released. When the form is shown or Refresh is pressed, a new adapter is built and
' FillData reloads the grid through a binding source shared by the grid, the navigator and the
' search filter. The release button edits the current row through that binding source and writes
' it back with the adapter's update command. It then reloads, so the released loan drops out of
' the list. The search box filters the loaded rows in memory and sends no new query.
Imports PririBex.ModuleDatagridview
Imports PririBex.Module1
Imports MySql.Data.MySqlClient

Public Class frmLoanReleaseStatus
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim AddRight As Boolean = False
    Dim idloan As String
    Dim printing_font_size As String


    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property

    Public WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' The adapter must exist before FillData, which fills through it, and building it here
            ' reads ProjectID when the form is shown.
            Me.myAdapter = CreateAdapterCommands_LoanClosing()
            FillData()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Clearing first makes Fill create a new table rather than merge into the old rows, so
            ' Tables(0) is always the latest result.
            Me.myDataSet.Tables.Clear()
            myAdapter.Fill(Me.myDataSet, CStr(0))
            myBindingSource.DataSource = Me.myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            ' Rethrown so each caller shows the error in its own message box.
            Throw
        End Try
    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If
            Case Else
                Exit Sub
        End Select
    End Sub
    Private Function CreateAdapterCommands_LoanClosing() As MySqlDataAdapter
        Dim adp As New MySqlDataAdapter
        ' Because only rows with released=0 are selected, a loan disappears from the grid once its
        ' release is saved and the data is refilled.
        adp.SelectCommand = New MySqlCommand("SELECT l.closed, l.posted, l.released, d.doc_num, c.client_code, c.account_name, g.short_name, " & _
                " l.total_loan_amount, l.date_granted, l.maturity, l.doc_date, l.idloan" & _
                " FROM loan l" & _
                " LEFT JOIN gl4 g ON l.idgl4=g.idgl4" & _
                " LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num" & _
                " LEFT JOIN client c ON l.idclient=c.idclient" & _
                " WHERE l.released=0 AND l.idproject=@idproject", myConn)
        adp.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        adp.SelectCommand.CommandTimeout = 600
        adp.UpdateCommand = New MySqlCommand("UPDATE loan SET released=@released " & _
                    "WHERE idloan=@idloan", myConn)
        ' Both parameters are bound to source columns, so Update takes each modified row's idloan
        ' and released values and issues one UPDATE per changed row.
        adp.UpdateCommand.Parameters.Add("@idloan", MySqlDbType.Int32, 4, "idloan") '0
        adp.UpdateCommand.Parameters.Add("@released", MySqlDbType.Bit, 1, "released") '1
        Return adp
    End Function

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor be drawn before the blocking fill starts.
            Application.DoEvents()

            Me.myAdapter = CreateAdapterCommands_LoanClosing()
            FillData()

            Dim msg As String = Nothing
            ' The message tells the user whether any unreleased loans came back.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                msg = "Refresh done."
            Else
                msg = "Nothing to display. Refresh done."
            End If

            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCloseLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCloseLoan.Click
        Try
            If DataGridView1.RowCount = 0 Then
                Exit Sub
            End If
            ' The cell value is converted to Boolean, so a null posted value raises an error that
            ' the Catch below reports.
            If Not DataGridView1.CurrentRow.Cells("posted").Value Then
                MsgBox("Loan Not Posted.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If MsgBox("Release the loan. Continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                With Me.DataGridView1
                    .CurrentRow.Cells("released").Value = 1
                End With
                ' Commits the cell edit to the underlying DataRow so that Update sees the row as
                ' modified.
                Me.myBindingSource.EndEdit()
                myAdapter.Update(Me.myDataSet.Tables(0))
                Me.FillData()
                MsgBox("Loan Released successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ToolStripTextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        ' Single quotes are doubled so the typed text stays inside the filter's string literal, and
        ' *, %, [ and ] are put in brackets so they match as plain text. An empty box gives
        ' LIKE '%%', which matches any non-null value.
        Dim search_string As String = Trim(ToolStripTextBoxSearch.Text).Replace("'", "''")
        search_string = EscapeLikeValue(search_string)
        ' Typing 50 gives client_code LIKE '%50%' OR account_name LIKE '%50%' OR doc_num LIKE
        ' '%50%', which keeps rows where any of the three columns contains 50.
        myBindingSource.Filter = "client_code LIKE '%" & Trim(search_string) & "%' OR account_name LIKE '%" & Trim(search_string) & "%' OR doc_num LIKE '%" & Trim(search_string) & "%'"
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Called after InitializeComponent, because DataGridView1 only exists once the designer
        ' code has run.
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridView1)
    End Sub

End Class
