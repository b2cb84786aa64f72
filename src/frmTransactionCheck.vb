' Shows per-day debit, credit and difference totals read from MySQL in one grid, and the
' individual documents for the selected day in a second grid. The constructor builds both grids'
' columns, and Shown replaces the two adapters with ones built by
' CreateAdapterCommands_TransactionCheck and CreateAdapterCommands_TransactionCheckDetailed.
' Nothing is queried until Refresh is clicked: FillData loads the daily totals, then
' FillDataDetailed loads the details for the daily grid's current row. The loaded flag keeps
' selection changes from querying details while the daily table is being rebound, and the checkbox
' filters both binding sources to rows whose difference is not zero.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class frmTransactionCheck
    ''' <summary>
    ''' Daily-totals adapter, dataset and binding source; the binding source is shared by the grid
    ''' and its navigator so both track the same row, and it carries the unbalanced-only filter.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    ''' <summary>
    ''' Same trio for the detail rows of the selected day.
    ''' </summary>
    Dim myAdapterDetailed As New MySqlDataAdapter
    Dim myDataSetDetailed As New DataSet
    Dim myBindingSourceDetailed As New BindingSource

    Dim AddRight As Boolean = False
    ''' <summary>
    ''' False while FillData rebinds the daily grid; it stays False if that fill throws, so
    ''' selection changes do not load details until a fill succeeds.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Shared grid settings from the module are applied before the columns here are added.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDailyTran)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDetailedTran)
        With DataGridViewDailyTran
            Dim doc_date As New DataGridViewTextBoxColumn()
            Dim debit As New DataGridViewTextBoxColumn()
            Dim credit As New DataGridViewTextBoxColumn()
            Dim difference As New DataGridViewTextBoxColumn()
            ' 
            ' doc_date
            ' 
            With doc_date
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 100
                .MaxInputLength = 25
                ' Only the difference column in each grid allows header-click sorting; the others
                ' are fixed at NotSortable.
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "dd-MMM-yyyy"
            End With
            ' 
            ' debit
            ' 
            With debit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                ' N2 shows two decimals with group separators, e.g. 1234.5 displays as 1,234.50
                ' under an invariant-style culture.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' credit
            ' 
            With credit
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
            ' 
            ' difference
            ' 
            With difference
                .DataPropertyName = "difference"
                .HeaderText = "Difference"
                .Name = "difference"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.Automatic
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns.Add(doc_date)
            .Columns.Add(debit)
            .Columns.Add(credit)
            .Columns.Add(difference)
        End With

        With DataGridViewDetailedTran
            Dim doc_type As New DataGridViewTextBoxColumn()
            Dim doc_num As New DataGridViewTextBoxColumn()
            Dim doc_date As New DataGridViewTextBoxColumn()
            Dim debit As New DataGridViewTextBoxColumn()
            Dim credit As New DataGridViewTextBoxColumn()
            Dim difference As New DataGridViewTextBoxColumn()
            ' 
            ' doc_num
            ' 
            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Doc Num"
                .Name = "doc_num"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' doc_type
            ' 
            With doc_type
                .DataPropertyName = "doc_type"
                .HeaderText = "Type"
                .Name = "doc_type"
                .Width = 50
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' NotSet defers to the grid's AutoSizeColumnsMode, unlike the Fill and AllCells
                ' columns beside it.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' doc_date
            ' 
            With doc_date
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "dd-MMM-yyyy"
            End With
            ' 
            ' debit
            ' 
            With debit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' credit
            ' 
            With credit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' 
            ' difference
            ' 
            With difference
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
            ' Display order follows the Add order, so Type comes before Doc Num even though
            ' doc_num is configured first.
            .Columns.Add(doc_type)
            .Columns.Add(doc_num)
            .Columns.Add(doc_date)
            .Columns.Add(debit)
            .Columns.Add(credit)
            .Columns.Add(difference)
        End With
    End Sub

    Private Sub BasicForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Non-admin users get a read-only daily grid unless AddRight is set.
        If Not gbAdminStatus AndAlso AddRight = False Then
            DataGridViewDailyTran.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after the form is visible; it only builds the adapters, and any error is shown in a
    ''' message box, leaving the grids empty.
    ''' </summary>
    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            myAdapter = CreateAdapterCommands_TransactionCheck()
            myAdapterDetailed = CreateAdapterCommands_TransactionCheckDetailed()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub FillData()
        Try
            ' Cleared before rebinding so the SelectionChanged events raised by setting DataSource
            ' do not start detail queries against a half-bound grid.
            loaded = False
            Me.Cursor = Cursors.WaitCursor
            TableLayoutPanel1.Enabled = False
            LabelStatus.Text = "Gathering data. Please wait..."
            ' Lets the wait cursor and status text repaint before the blocking Fill call.
            Application.DoEvents()
            ' Dropping the old table makes Fill build a fresh "table" instead of adding rows to
            ' the previous result, so Tables(0) is always the latest query.
            myDataSet.Tables.Clear()

            ' CommandTimeout is in seconds, so 600 allows a ten-minute query.
            myAdapter.SelectCommand.CommandTimeout = 600

            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewDailyTran.DataSource = myBindingSource
            BindingNavigatorDailyTran.BindingSource = myBindingSource

            loaded = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
            LabelStatus.Text = "Done."
            ' The Finally block restores the cursor and panel even when Fill throws, and DoEvents
            ' repaints "Done." straight away.
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the documents for the date in the daily grid's current row; called from Refresh after
    ''' FillData and from each selection change once loaded is True.
    ''' </summary>
    Private Sub FillDataDetailed()
        Try
            Me.Cursor = Cursors.WaitCursor
            TableLayoutPanel1.Enabled = False
            LabelStatus.Text = "Gathering data. Please wait..."
            Application.DoEvents()
            myDataSetDetailed.Tables.Clear()

            myAdapterDetailed.SelectCommand.CommandTimeout = 600

            ' With no daily rows there is no date to query, so the detail binding is emptied
            ' instead.
            If DataGridViewDailyTran.Rows.Count > 0 Then
                ' Sets the @doc_date parameter by name, relying on the command built in Shown to
                ' define it, from the current daily row so the details match the highlighted day.
                myAdapterDetailed.SelectCommand.Parameters("@doc_date").Value = DataGridViewDailyTran.CurrentRow.Cells("doc_date").Value
                myAdapterDetailed.Fill(myDataSetDetailed, "table")

                myBindingSourceDetailed.DataSource = myDataSetDetailed.Tables(0)
                DataGridViewDetailedTran.DataSource = myBindingSourceDetailed
                BindingNavigatorDetailedTran.BindingSource = myBindingSourceDetailed
            Else
                myBindingSourceDetailed.DataSource = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
            LabelStatus.Text = "Done."
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Each change of selected day reruns the detail query, guarded by loaded so binding during
    ''' FillData does not trigger it.
    ''' </summary>
    Private Sub DataGridViewDailyTran_SelectionChanged(sender As Object, e As System.EventArgs) Handles DataGridViewDailyTran.SelectionChanged
        If Not loaded Then Return
        FillDataDetailed()
    End Sub


    ''' <summary>
    ''' Daily totals must load first, because FillDataDetailed reads the date from the daily grid's
    ''' current row.
    ''' </summary>
    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        FillData()
        FillDataDetailed()
    End Sub

    Private Sub CheckBoxUnbalancedonly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxUnbalancedonly.CheckedChanged
        If CheckBoxUnbalancedonly.Checked Then
            ' The filter uses DataView row-filter syntax on the difference column: a row with
            ' difference 0 is hidden, while one with -12.50 stays visible.
            myBindingSource.Filter = "difference <> 0"
            myBindingSourceDetailed.Filter = "difference <> 0"
        Else
            ' An empty filter string removes filtering and shows all rows again.
            myBindingSource.Filter = ""
            myBindingSourceDetailed.Filter = ""
        End If
    End Sub
End Class
