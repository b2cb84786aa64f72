''' <summary>
''' Lists unposted, uncancelled transactions for the current project as daily debit, credit and
''' difference totals, and shows per-document totals for the date selected in the daily grid. The
''' constructor builds both grids' columns. Load decides whether 'OR' documents are excluded. Shown
''' then builds the two query adapters, whose SQL captures that choice. Refresh fills the daily grid
''' and then the detail grid, and after that every selection change reloads the detail grid. The
''' Unbalanced Only checkbox filters both binding sources down to rows whose difference is not zero,
''' and activation clears the 'OR' exclusion and rebuilds the daily query.
''' </summary>
Public Class frmTransactionCheckUnPosted

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Placeholder adapter that BasicForm_Shown replaces. If that replacement fails, this one has
    ''' no SelectCommand, so FillData fails and shows a message box.
    ''' </summary>
    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private myAdapterDetailed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetDetailed As New DataSet
    Private myBindingSourceDetailed As New BindingSource
    ''' <summary>
    ''' BasicForm_Load reads this together with gbAdminStatus: a non-admin whose flag is False gets
    ''' a read-only daily grid.
    ''' </summary>
    Private AddRight As Boolean = False
    Private loaded As Boolean = False
    ''' <summary>
    ''' Appended to the daily SQL text when the adapter is built, so changing it takes effect only
    ''' once that adapter is rebuilt. The leading and trailing spaces keep the SQL valid when it is
    ''' spliced between "'FL' " and "and t.idproject".
    ''' </summary>
    Private LimitString As String = " and d.doc_type <> 'OR' "

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Shared grid styling is applied first, so the column settings below are added on top of
        ' it.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDailyTran)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDetailedTran)

        With DataGridViewDailyTran
            Dim ColumnDailyDate As New DataGridViewTextBoxColumn
            Dim ColumnDaily_debit As New DataGridViewTextBoxColumn
            Dim ColumnDaily_credit As New DataGridViewTextBoxColumn
            Dim ColumnDaily_difference As New DataGridViewTextBoxColumn

            With ColumnDailyDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Daily columns stretch to share the grid width, unlike the detail columns, which
                ' keep fixed widths (AutoSizeMode NotSet).
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnDaily_debit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnDaily_credit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnDaily_difference
                .DataPropertyName = "difference"
                .HeaderText = "Difference"
                .Name = "difference"
                .Width = 100
                .MaxInputLength = 25
                ' Difference is the only user-sortable column, so unbalanced dates can be brought
                ' to the top.
                .SortMode = DataGridViewColumnSortMode.Automatic
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Add(ColumnDailyDate)
            .Columns.Add(ColumnDaily_debit)
            .Columns.Add(ColumnDaily_credit)
            .Columns.Add(ColumnDaily_difference)
        End With

        With DataGridViewDetailedTran
            Dim ColumnDoc_num As New DataGridViewTextBoxColumn
            Dim ColumnDoc_type As New DataGridViewTextBoxColumn
            Dim ColumnDoc_date As New DataGridViewTextBoxColumn
            Dim Column_debit As New DataGridViewTextBoxColumn
            Dim Column_credit As New DataGridViewTextBoxColumn
            Dim Column_difference As New DataGridViewTextBoxColumn

            With ColumnDoc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Doc Num"
                .Name = "doc_num"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnDoc_type
                .DataPropertyName = "doc_type"
                .HeaderText = "Type"
                .Name = "doc_type"
                .Width = 50
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ColumnDoc_date
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_debit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_credit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With Column_difference
                .DataPropertyName = "difference"
                .HeaderText = "Difference"
                .Name = "difference"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.Automatic
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' Columns are added in this order, so the type column is shown before the document
            ' number, whatever order they were declared in.
            .Columns.Add(ColumnDoc_type)
            .Columns.Add(ColumnDoc_num)
            .Columns.Add(ColumnDoc_date)
            .Columns.Add(Column_debit)
            .Columns.Add(Column_credit)
            .Columns.Add(Column_difference)
        End With

    End Sub

    Private Sub BasicForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridViewDailyTran.ReadOnly = True
            End If
        End If

        ' Runs in Load, before Shown builds the adapters, so a valid license removes the 'OR'
        ' exclusion from the first daily query.
        If Check_License_Key_UnpostedTransaction() = True Then
            LimitString = ""
        End If
    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' Adapters are built here rather than in the constructor so that the SQL picks up the
            ' LimitString chosen in Load.
            myAdapter = CreateAdapterCommands_TransactionCheck_Unposted()
            myAdapterDetailed = CreateAdapterCommands_TransactionCheckDetailed_Unposted()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing loaded stops SelectionChanged from running the detail query each time
            ' rebinding moves the current row. ButtonRefresh_Click loads the detail grid once,
            ' after this method returns.
            loaded = False
            Cursor = Cursors.WaitCursor
            TableLayoutPanel1.Enabled = False
            LabelStatus.Text = "Gathering data. Please wait..."
            ' Lets the disabled panel and the status text repaint before the query blocks the UI
            ' thread.
            Application.DoEvents()

            ' Without this Clear, Fill would merge rows into the existing "table", so Tables(0)
            ' would not be a fresh result set.
            myDataSet.Tables.Clear()
            ' The timeout is in seconds, so the summary query may run for up to ten minutes.
            myAdapter.SelectCommand.CommandTimeout = 600
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewDailyTran.DataSource = myBindingSource
            BindingNavigatorDailyTran.BindingSource = myBindingSource

            ' Set only when filling succeeds, so after a failure selection changes do not trigger
            ' detail reloads.
            loaded = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
            LabelStatus.Text = "Done."
            Application.DoEvents()
        End Try
    End Sub

    Private Sub FillDataDetailed()
        Try
            Cursor = Cursors.WaitCursor
            TableLayoutPanel1.Enabled = False
            LabelStatus.Text = "Gathering data. Please wait..."
            Application.DoEvents()

            myDataSetDetailed.Tables.Clear()
            myAdapterDetailed.SelectCommand.CommandTimeout = 600

            ' When the daily grid is empty there is no date to query, so the detail source is
            ' cleared instead.
            If DataGridViewDailyTran.Rows.Count > 0 Then
                ' The selected row's date becomes the only date the detail query reads. For
                ' example, a current row dated the 5th returns only documents dated the 5th.
                myAdapterDetailed.SelectCommand.Parameters.Item("@doc_date").Value = DataGridViewDailyTran.CurrentRow.Cells("doc_date").Value
                myAdapterDetailed.Fill(myDataSetDetailed, "table")
                myBindingSourceDetailed.DataSource = myDataSetDetailed.Tables(0)
                DataGridViewDetailedTran.DataSource = myBindingSourceDetailed
                BindingNavigatorDetailedTran.BindingSource = myBindingSourceDetailed
            Else
                ' Clearing the data source leaves the detail grid empty while its columns stay
                ' defined.
                myBindingSourceDetailed.DataSource = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
            LabelStatus.Text = "Done."
            Application.DoEvents()
        End Try
    End Sub

    Private Sub DataGridViewDailyTran_SelectionChanged(sender As Object, e As System.EventArgs) Handles DataGridViewDailyTran.SelectionChanged
        ' Skips selection events raised while FillData is rebinding the daily grid or before the
        ' first refresh.
        If loaded = False Then
            Exit Sub
        End If

        FillDataDetailed()
    End Sub


    Private Sub ButtonRefresh_Click(sender As Object, e As System.EventArgs) Handles ButtonRefresh.Click
        FillData()
        ' The detail grid loads explicitly here, because loaded was False during FillData and its
        ' selection events were ignored.
        FillDataDetailed()
    End Sub

    Private Sub CheckBoxUnbalancedonly_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBoxUnbalancedonly.CheckedChanged
        If CheckBoxUnbalancedonly.Checked = True Then
            ' Example: a date with debit 500 and credit 450 has a difference of 50 and stays
            ' visible, while 500 against 500 is hidden. Both grids are filtered so the detail rows
            ' agree with the daily view.
            myBindingSource.Filter = "difference <> 0"
            myBindingSourceDetailed.Filter = "difference <> 0"
        Else
            ' An empty filter string shows every row again.
            myBindingSource.Filter = ""
            myBindingSourceDetailed.Filter = ""
        End If
    End Sub
    Private Function CreateAdapterCommands_TransactionCheckDetailed_Unposted() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim oAdap As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' Totals are per document number for one date, with the doc_type and doc_date columns
        ' taken from each group. Unlike the daily query, this query has no LimitString clause, so
        ' 'OR' documents can appear here even while the daily totals exclude them.
        oAdap.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("select d.doc_type,t.doc_date,dn.doc_num,sum(td.debit)as debit,sum(td.credit) as credit, sum(td.debit)-sum(td.credit) as difference from trandet td  left join tran t on t.idtran=td.idtran left join gl4 g on g.idgl4=td.idgl4 left join doc_type d on d.iddoc_type=t.iddoc_type left join doc_num dn on dn.iddoc_num=t.iddoc_num where t.posted='0' and t.cancelled='0' and t.doc_date=@doc_date and t.idproject =@idproject and d.doc_type <> 'FB' and d.doc_type <> 'FL' group by dn.doc_num " _
        , myConn)

        ' Declared with no value. FillDataDetailed assigns the date before each Fill.
        oAdap.SelectCommand.Parameters.Add("@doc_date", MySql.Data.MySqlClient.MySqlDbType.Date, 20, "doc_date")
        ' ProjectID is captured as a value when the adapter is built, so a different project needs
        ' a rebuilt adapter.
        oAdap.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

        Return oAdap
    End Function


    Private Function CreateAdapterCommands_TransactionCheck_Unposted() As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim oAdap As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' Groups by date only, giving one row per day with summed debit and credit and their
        ' difference. FB and FL documents are always excluded, and LimitString can add the 'OR'
        ' exclusion.
        oAdap.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand( _
              "SELECT t.doc_date,sum(td.debit)as debit,sum(td.credit) as credit, sum(td.debit)-sum(td.credit) as difference FROM trandet td " & _
              " LEFT join tran t on t.idtran=td.idtran" & _
              " LEFT join gl4 g on g.idgl4=td.idgl4" & _
              " LEFT join doc_type d on d.iddoc_type=t.iddoc_type" & _
              " WHERE t.posted='0' and t.cancelled='0' and d.doc_type <> 'FB' and d.doc_type <> 'FL' " & LimitString & _
              "and t.idproject =@idproject GROUP by t.doc_date " _
            , myConn)

        oAdap.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

        Return oAdap
    End Function

    Private Sub ButtonActivation_Click(sender As Object, e As System.EventArgs) Handles ButtonActivation.Click
        Dim Valid As Boolean = False

        ' An already-valid license skips the dialog and goes straight to activation.
        If Check_License_Key_UnpostedTransaction() = False Then
            Dim frm As New frmLicensekeyUnpostedTransaction
            ' Only an OK result from the license dialog counts as valid. Any other result shows
            ' the invalid-key message.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Valid = True
            Else
                MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation)
            End If
            ' The dialog is disposed whether or not the key was accepted.
            frm.Dispose()
        Else
            Valid = True
        End If

        If Valid = True Then
            ' Only the daily adapter is rebuilt, because the detail SQL never included
            ' LimitString.
            LimitString = ""
            ' The daily query is rebuilt so that the next Refresh reads every document type.
            myAdapter = CreateAdapterCommands_TransactionCheck_Unposted()
            MsgBox("Successfully Activated. Thank you.", MsgBoxStyle.Information)
        End If
    End Sub


End Class
