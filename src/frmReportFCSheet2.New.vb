' The constructor creates the command, adapter, tables, data sets and arrays that the other
' partial-class methods use, so those methods do not create them. ReDim (9) gives indexes 0 to 9,
' the range that Get_Project_Values loops over.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportFCSheet2

    ''' <summary>
    ''' Builds the controls, then the command, adapter, data sets and the ten-slot arrays the
    ''' report steps fill, and joins the form's event methods.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        dtUndividedProfits = New DataTable
        dtConsolidated = New DataTable
        dtConsolidated_Detail = New DataTable
        ReDim project_id_array(9)
        myDataSetProcessed = New dsBalanceSheetConsolidated
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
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
        ReDim Liabilities_Equity(9)
        ReDim Equity(9)
        ReDim Equity_Last(9)
        fPrintingSetup = New frmPrintingSetupPerReport
        fSignatories = New frmSignatories
        myTable = New DataTable
        ReDim ProjectNameHeader(9)
        ' Get_Project_Values writes Project_Included(0 to 9) without sizing it, so this line must
        ' run first.
        ReDim Project_Included(9)
        ' This table is shared by both net-surplus functions, which clear it before each fill.
        myData = New DataTable
        ' The handlers are added last, after myCommand exists, because the Load method sets the
        ' command's connection and timeout straight away.
        AddHandler Me.Load, AddressOf frmReportBalanceSheetConsolidated2LP_Load
        AddHandler Me.FormClosed, AddressOf frmReportItemizedOtherAssetsLP2_FormClosed
    End Sub

End Class

