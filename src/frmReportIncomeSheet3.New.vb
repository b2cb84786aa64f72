' Prepares the report form's state before it is shown and connects the buttons to their actions.
' The constructor allocates the ten-slot arrays, the twenty project DataSets, the tables and the
' single shared command and adapter. It then attaches the Load, FormClosed and clear-button
' handlers by hand. Load later gives myCommand its connection, so the command must already exist
' when the form is shown. Refresh, Print and Close are connected through Handles clauses instead.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportIncomeSheet3

    ''' <summary>
    ''' Builds the controls, then the command, adapter, data sets and the ten-slot arrays the
    ''' report steps fill, and joins the form's event methods.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ReDim project_id_array(9)
        myDataSetProcessed = New dsBalanceSheetConsolidated
        dsProject1 = New DataSet
        dsProject2 = New DataSet
        dsProject3 = New DataSet
        dsProject4 = New DataSet
        dsProject5 = New DataSet
        dsProject6 = New DataSet
        dsProject7 = New DataSet
        dsProject8 = New DataSet
        dsProject9 = New DataSet
        dsProject10 = New DataSet
        dsProject1_Last = New DataSet
        dsProject2_Last = New DataSet
        dsProject3_Last = New DataSet
        dsProject4_Last = New DataSet
        dsProject5_Last = New DataSet
        dsProject6_Last = New DataSet
        dsProject7_Last = New DataSet
        dsProject8_Last = New DataSet
        dsProject9_Last = New DataSet
        dsProject10_Last = New DataSet
        ReDim ProjectNetSurplus(9)
        ReDim ProjectNetSurplus_Last(9)
        ReDim GRF_Value(9)
        ReDim GRF_Current_YTD_Balance(9)
        ReDim GRF_Current_YTD_Balance_Last(9)
        ReDim NetAfterGRF(9)
        ReDim NetAfterGRF_Last(9)
        ReDim Unrealized_Id(9)
        ReDim Net_Unrealized_Current_YTD_Balance(9)
        ReDim Net_Unrealized_Current_YTD_Balance_Last(9)
        ReDim NetAfterUnrealized(9)
        ReDim NetAfterUnrealized_Last(9)
        ReDim Annualized(9)
        ReDim Annualized_Last(9)
        ReDim ProjectNameHeader(9)
        myTable = New DataTable
        dtUndividedProfits = New DataTable
        dtConsolidated = New DataTable
        dtConsolidated_Detail = New DataTable
        ' Get_Project_Values writes indexes 0 to 9 without resizing, so this array must have ten
        ' elements before it runs.
        ReDim Project_Included(9)
        ' Created here without a connection; the Load handler assigns the connection and the
        ' 600-second timeout before the first query runs.
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
        ' These handlers have no Handles clause, so only these lines connect them; without them
        ' the selections are neither restored on load nor saved on close.
        AddHandler Me.Load, AddressOf frmReportBalanceSheetConsolidated2LP_Load
        AddHandler Me.FormClosed, AddressOf frmReportItemizedOtherAssetsLP2_FormClosed
        AddHandler ButtonClear1.Click, AddressOf ButtonClear1_Click
        AddHandler ButtonOtherClear1.Click, AddressOf ButtonOtherClear1_Click
        AddHandler ButtonClear2.Click, AddressOf ButtonClear2_Click
        AddHandler ButtonOtherClear2.Click, AddressOf ButtonOtherClear2_Click
        AddHandler ButtonClear3.Click, AddressOf ButtonClear3_Click
        AddHandler ButtonOtherClear3.Click, AddressOf ButtonOtherClear3_Click
        AddHandler ButtonClear4.Click, AddressOf ButtonClear4_Click
        AddHandler ButtonOtherClear4.Click, AddressOf ButtonOtherClear4_Click
        AddHandler ButtonClear5.Click, AddressOf ButtonClear5_Click
        AddHandler ButtonOtherClear5.Click, AddressOf ButtonOtherClear5_Click
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        ' Closing raises FormClosed, whose handler stores the ten combo selections for the next
        ' load.
        Me.Close()
    End Sub

End Class
