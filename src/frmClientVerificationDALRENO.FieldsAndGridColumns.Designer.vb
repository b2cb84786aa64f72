Partial Class frmClientVerificationDALRENO
    Inherits System.Windows.Forms.Form

    Dim capconloan As New dsCapcon
    Private ds_savingstime As New dsSavingsTime
    Private myAdapterClientSelect As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClientSelect As New DataSet
    Private myBindingSourceClientSelect As New BindingSource
    Private myAdapterClient As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClient As New DataSet
    Private myBindingSourceClient As New BindingSource
    Private myAdapterClientImage As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClientImage As New DataSet
    Private myBindingSourceClientImage As New BindingSource
    Private myAdapterBeneficiary As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetBeneficiary As New DataSet
    Private myBindingSourceBeneficiary As New BindingSource
    Private myAdapterAccounts As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetAccounts As New DataSet
    Private myBindingSourceAccounts As New BindingSource
    Private myAdapterAccountsDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetAccountsDetails As New DataSet
    Private myBindingSourceAccountsDetails As New BindingSource
    Private myAdapterSavings As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetSavings As New DataSet
    Private myBindingSourceSavings As New BindingSource
    Private myAdapterLoans As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoans As New DataSet
    Private myBindingSourceLoans As New BindingSource
    Private myAdapterLoansDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoansDetails As New DataSet
    Private myBindingSourceLoansDetails As New BindingSource
    Private myAdapterLoansDetails2 As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoansDetails2 As New DataSet
    Private myBindingSourceLoansDetails2 As New BindingSource
    Private myAdapterLoanHistory As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoanHistory As New DataSet
    Private myBindingSourceLoanHistory As New BindingSource
    Private myAdapterLoanHistoryDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoanHistoryDetails As New DataSet
    Private myBindingSourceLoanHistoryDetails As New BindingSource

    Private myDataSetClient_Category, myDataSetClient_Type, myDataSetGroup_Area, myDataSetCluster, myDataSetRank, myDataSetGender, myDataSetCivilStatus, myDataSetClientBranch As New DataSet
    Private loaded_data As Boolean = False
    Private Add_Mode As Boolean = False
    Private AddRight As Boolean = False

    Private fClientType As New frmClientType
    Private fClientBranch As New frmClientBranch
    Private fGroupArea As New frmGroupArea
    Private fCluster As New frmCluster
    Private fRank As New frmRank
    Private fImageLargeDisplay As New frmImageLargeDisplay
    Private fPassbookAccounts As New frmPrintingPassbookAccounts
    Private fPrintingPassbookName2 As New frmPrintingPassbookName2
    Private fReportClientStatement As New frmReportClientStatement
    Private fSelectClient As New frmSelectClient

    Private privacy_account_check As Boolean = False
    Private privacy_account_amount, privacy_account_amount2, privacy_account_amount3 As Double
    Private privacy_account_1 As DataGridViewRow = Nothing
    Private privacy_account_2 As DataGridViewRow = Nothing
    Private privacy_account_3 As DataGridViewRow = Nothing
    Private privacy_Right As Boolean = False

    Public Sub New()
        InitializeComponent()
        Set_DataGridview_Properties(DataGridViewBeneficiary, 5, True, False)
        Set_DataGridview_Properties(DataGridViewAccounts, 5, True, False)
        Set_DataGridview_Properties(DataGridViewAccountsDetails, 5, True, False)
        Set_DataGridview_Properties(DataGridViewLoans, 6, True, False)
        Set_DataGridview_Properties(DataGridViewLoansDetails, 5, True, False)
        Set_DataGridview_Properties(DataGridViewLoanHistory, 6, True, False)
        Set_DataGridview_Properties(DataGridViewLoanHistoryDetail, 5, True, False)

        Set_DataGridview_Properties(DataGridViewSavingsTime, 10, True, False)

        Dim DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewCheckBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim DataGridViewCheckBoxColumn6 As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim DataGridViewCheckBoxColumn7 As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewCheckBoxColumn8 As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim DataGridViewCheckBoxColumn9 As System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn

        'DataGridViewBeneficiary
        DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        'DataGridViewTextBoxColumn1
        DataGridViewTextBoxColumn1.DataPropertyName = "idbeneficiary"
        DataGridViewTextBoxColumn1.HeaderText = "idbeneficiary"
        DataGridViewTextBoxColumn1.Name = "idbeneficiary"
        DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn1.Visible = False
        'DataGridViewTextBoxColumn2
        DataGridViewTextBoxColumn2.DataPropertyName = "idclient"
        DataGridViewTextBoxColumn2.HeaderText = "idclient"
        DataGridViewTextBoxColumn2.Name = "idclient"
        DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn2.Visible = False
        'DataGridViewTextBoxColumn3
        DataGridViewTextBoxColumn3.DataPropertyName = "name"
        DataGridViewTextBoxColumn3.HeaderText = "Name"
        DataGridViewTextBoxColumn3.Name = "name"
        DataGridViewTextBoxColumn3.Width = 100
        DataGridViewTextBoxColumn3.MaxInputLength = 25
        DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        'DataGridViewTextBoxColumn4
        DataGridViewTextBoxColumn4.DataPropertyName = "relation"
        DataGridViewTextBoxColumn4.HeaderText = "Relation"
        DataGridViewTextBoxColumn4.Name = "relation"
        DataGridViewTextBoxColumn4.Width = 100
        DataGridViewTextBoxColumn4.MaxInputLength = 25
        DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        'DataGridViewTextBoxColumn7
        DataGridViewTextBoxColumn7.DataPropertyName = "date_entered"
        DataGridViewTextBoxColumn7.HeaderText = "Date Entered"
        DataGridViewTextBoxColumn7.Name = "date_entered"
        DataGridViewTextBoxColumn7.Width = 80
        DataGridViewTextBoxColumn7.MaxInputLength = 25
        DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn7.DefaultCellStyle.Format = "d"
        DataGridViewTextBoxColumn7.ReadOnly = True
        'DataGridViewTextBoxColumn9
        DataGridViewTextBoxColumn9.DataPropertyName = "user_name"
        DataGridViewTextBoxColumn9.HeaderText = "Created by"
        DataGridViewTextBoxColumn9.Name = "user_name"
        DataGridViewTextBoxColumn9.Width = 100
        DataGridViewTextBoxColumn9.MaxInputLength = 25
        DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn9.ReadOnly = True
        'DataGridViewTextBoxColumn12
        DataGridViewTextBoxColumn12.DataPropertyName = "idusers"
        DataGridViewTextBoxColumn12.HeaderText = "idusers"
        DataGridViewTextBoxColumn12.Name = "idusers"
        DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn12.Visible = False
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn1)
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn2)
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn3)
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn4)
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn7)
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn12)
        DataGridViewBeneficiary.Columns.Add(DataGridViewTextBoxColumn9)

        'DataGridViewAccounts
        DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        'DataGridViewTextBoxColumn13
        DataGridViewTextBoxColumn13.DataPropertyName = "idaccount_register"
        DataGridViewTextBoxColumn13.HeaderText = "idaccount_register"
        DataGridViewTextBoxColumn13.Name = "idaccount_register"
        DataGridViewTextBoxColumn13.Visible = False
        'DataGridViewTextBoxColumn14
        DataGridViewTextBoxColumn14.DataPropertyName = "doc_num"
        DataGridViewTextBoxColumn14.HeaderText = "Reference"
        DataGridViewTextBoxColumn14.Name = "doc_num"
        DataGridViewTextBoxColumn14.Width = 100
        DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn14.ReadOnly = True
        'DataGridViewTextBoxColumn15
        DataGridViewTextBoxColumn15.DataPropertyName = "short_name"
        DataGridViewTextBoxColumn15.HeaderText = "Account"
        DataGridViewTextBoxColumn15.Name = "short_name"
        DataGridViewTextBoxColumn15.Width = 150
        DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn15.ReadOnly = True
        'DataGridViewTextBoxColumn16
        DataGridViewTextBoxColumn16.DataPropertyName = "gl4_code"
        DataGridViewTextBoxColumn16.HeaderText = "Code"
        DataGridViewTextBoxColumn16.Name = "gl4_code"
        DataGridViewTextBoxColumn16.Width = 70
        DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn16.ReadOnly = True
        'DataGridViewCheckBoxColumn2
        DataGridViewCheckBoxColumn2.DataPropertyName = "closed"
        DataGridViewCheckBoxColumn2.HeaderText = "Closed"
        DataGridViewCheckBoxColumn2.Name = "closed"
        DataGridViewCheckBoxColumn2.Width = 50
        DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewCheckBoxColumn2.ReadOnly = True
        DataGridViewAccounts.Columns.Add(DataGridViewTextBoxColumn13)
        DataGridViewAccounts.Columns.Add(DataGridViewTextBoxColumn14)
        DataGridViewAccounts.Columns.Add(DataGridViewTextBoxColumn15)
        DataGridViewAccounts.Columns.Add(DataGridViewTextBoxColumn16)
        DataGridViewAccounts.Columns.Add(DataGridViewCheckBoxColumn2)

        'DataGridViewAccountsDetails
        DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        'DataGridViewTextBoxColumn17
        DataGridViewTextBoxColumn17.DataPropertyName = "idtrandet"
        DataGridViewTextBoxColumn17.HeaderText = "idtrandet"
        DataGridViewTextBoxColumn17.Name = "idtrandet"
        DataGridViewTextBoxColumn17.Visible = False
        'DataGridViewTextBoxColumn18
        DataGridViewTextBoxColumn18.DataPropertyName = "doc_date"
        DataGridViewTextBoxColumn18.HeaderText = "Date"
        DataGridViewTextBoxColumn18.Name = "doc_date"
        DataGridViewTextBoxColumn18.Width = 80
        DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn18.ReadOnly = True
        DataGridViewTextBoxColumn18.DefaultCellStyle.Format = "MMM-dd-yy"
        DataGridViewTextBoxColumn18.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn19
        DataGridViewTextBoxColumn19.DataPropertyName = "doc_type"
        DataGridViewTextBoxColumn19.HeaderText = "Ref"
        DataGridViewTextBoxColumn19.Name = "doc_type"
        DataGridViewTextBoxColumn19.Width = 40
        DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn19.ReadOnly = True
        'DataGridViewTextBoxColumn20
        DataGridViewTextBoxColumn20.DataPropertyName = "doc_num"
        DataGridViewTextBoxColumn20.HeaderText = "Number"
        DataGridViewTextBoxColumn20.Name = "doc_num"
        DataGridViewTextBoxColumn20.Width = 80
        DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn20.ReadOnly = True
        DataGridViewTextBoxColumn20.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn23
        DataGridViewTextBoxColumn23.DataPropertyName = "debit"
        DataGridViewTextBoxColumn23.HeaderText = "Debit"
        DataGridViewTextBoxColumn23.Name = "debit"
        DataGridViewTextBoxColumn23.Width = 100
        DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn23.ReadOnly = True
        DataGridViewTextBoxColumn23.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn23.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn25
        DataGridViewTextBoxColumn25.DataPropertyName = "credit"
        DataGridViewTextBoxColumn25.HeaderText = "Credit"
        DataGridViewTextBoxColumn25.Name = "credit"
        DataGridViewTextBoxColumn25.Width = 100
        DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn25.ReadOnly = True
        DataGridViewTextBoxColumn25.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn25.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn26
        DataGridViewTextBoxColumn26.DataPropertyName = "balance"
        DataGridViewTextBoxColumn26.HeaderText = "Balance"
        DataGridViewTextBoxColumn26.Name = "balance"
        DataGridViewTextBoxColumn26.Width = 100
        DataGridViewTextBoxColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn26.ReadOnly = True
        DataGridViewTextBoxColumn26.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn26.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn27
        DataGridViewTextBoxColumn27.DataPropertyName = "check_in"
        DataGridViewTextBoxColumn27.HeaderText = "Chk"
        DataGridViewTextBoxColumn27.Name = "check_in"
        DataGridViewTextBoxColumn27.Width = 40
        DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn27.ReadOnly = True
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn17)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn18)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn19)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn20)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn23)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn25)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn26)
        DataGridViewAccountsDetails.Columns.Add(DataGridViewTextBoxColumn27)

        'DataGridViewLoans
        DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewCheckBoxColumn6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewCheckBoxColumn7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        'DataGridViewTextBoxColumn33
        DataGridViewTextBoxColumn33.DataPropertyName = "idloan"
        DataGridViewTextBoxColumn33.HeaderText = "idloan"
        DataGridViewTextBoxColumn33.Name = "idloan"
        DataGridViewTextBoxColumn33.Visible = False
        'DataGridViewTextBoxColumn34
        DataGridViewTextBoxColumn34.DataPropertyName = "idgl4"
        DataGridViewTextBoxColumn34.HeaderText = "idgl4"
        DataGridViewTextBoxColumn34.Name = "idgl4"
        DataGridViewTextBoxColumn34.Visible = False
        'DataGridViewTextBoxColumn35
        DataGridViewTextBoxColumn35.DataPropertyName = "idclient"
        DataGridViewTextBoxColumn35.HeaderText = "idclient"
        DataGridViewTextBoxColumn35.Name = "idclient"
        DataGridViewTextBoxColumn35.Visible = False
        'DataGridViewTextBoxColumn36
        DataGridViewTextBoxColumn36.DataPropertyName = "principal"
        DataGridViewTextBoxColumn36.HeaderText = "principal"
        DataGridViewTextBoxColumn36.Name = "principal"
        DataGridViewTextBoxColumn36.Visible = False
        'DataGridViewTextBoxColumn37
        DataGridViewTextBoxColumn37.DataPropertyName = "interest"
        DataGridViewTextBoxColumn37.HeaderText = "interest"
        DataGridViewTextBoxColumn37.Name = "interest"
        DataGridViewTextBoxColumn37.Visible = False
        'DataGridViewTextBoxColumn38
        DataGridViewTextBoxColumn38.DataPropertyName = "service_fee"
        DataGridViewTextBoxColumn38.HeaderText = "service"
        DataGridViewTextBoxColumn38.Name = "service"
        DataGridViewTextBoxColumn38.Visible = False
        'DataGridViewTextBoxColumn39
        DataGridViewTextBoxColumn39.DataPropertyName = "doc_num"
        DataGridViewTextBoxColumn39.HeaderText = "Reference"
        DataGridViewTextBoxColumn39.Name = "doc_num"
        DataGridViewTextBoxColumn39.Width = 70
        DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        'DataGridViewTextBoxColumn40
        DataGridViewTextBoxColumn40.DataPropertyName = "short_name"
        DataGridViewTextBoxColumn40.HeaderText = "Loan"
        DataGridViewTextBoxColumn40.Name = "short_name"
        DataGridViewTextBoxColumn40.Width = 100
        DataGridViewTextBoxColumn40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        'DataGridViewCheckBoxColumn5
        DataGridViewCheckBoxColumn5.DataPropertyName = "closed"
        DataGridViewCheckBoxColumn5.HeaderText = "Closed"
        DataGridViewCheckBoxColumn5.Name = "closed"
        DataGridViewCheckBoxColumn5.Width = 50
        DataGridViewCheckBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewCheckBoxColumn5.Visible = False
        'DataGridViewTextBoxColumn42
        DataGridViewTextBoxColumn42.DataPropertyName = "loan_amount"
        DataGridViewTextBoxColumn42.HeaderText = "Loan Amount"
        DataGridViewTextBoxColumn42.Name = "loan_amount"
        DataGridViewTextBoxColumn42.Width = 150
        DataGridViewTextBoxColumn42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn42.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn42.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn43
        DataGridViewTextBoxColumn43.DataPropertyName = "total_loan_amount"
        DataGridViewTextBoxColumn43.HeaderText = "Total Loan Amount"
        DataGridViewTextBoxColumn43.Name = "total_loan_amount"
        DataGridViewTextBoxColumn43.Width = 150
        DataGridViewTextBoxColumn43.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn43.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn43.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn43.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn44
        DataGridViewTextBoxColumn44.DataPropertyName = "date_granted"
        DataGridViewTextBoxColumn44.HeaderText = "Granted"
        DataGridViewTextBoxColumn44.Name = "date_granted"
        DataGridViewTextBoxColumn44.Width = 70
        DataGridViewTextBoxColumn44.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn44.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        DataGridViewTextBoxColumn44.DefaultCellStyle.Format = "MMM-dd-yy"
        DataGridViewTextBoxColumn44.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn45
        DataGridViewTextBoxColumn45.DataPropertyName = "amortization"
        DataGridViewTextBoxColumn45.HeaderText = "Amort"
        DataGridViewTextBoxColumn45.Name = "amortization"
        DataGridViewTextBoxColumn45.Width = 70
        DataGridViewTextBoxColumn45.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn45.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        DataGridViewTextBoxColumn45.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn45.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn46
        DataGridViewTextBoxColumn46.DataPropertyName = "maturity"
        DataGridViewTextBoxColumn46.HeaderText = "Maturity"
        DataGridViewTextBoxColumn46.Name = "maturity"
        DataGridViewTextBoxColumn46.Width = 70
        DataGridViewTextBoxColumn46.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn46.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        DataGridViewTextBoxColumn46.DefaultCellStyle.Format = "MMM-dd-yy"
        DataGridViewTextBoxColumn46.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn47
        DataGridViewTextBoxColumn47.DataPropertyName = "terms"
        DataGridViewTextBoxColumn47.HeaderText = "Terms"
        DataGridViewTextBoxColumn47.Name = "terms"
        DataGridViewTextBoxColumn47.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn47.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn47.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewCheckBoxColumn6
        DataGridViewCheckBoxColumn6.DataPropertyName = "addon"
        DataGridViewCheckBoxColumn6.HeaderText = "Add-on"
        DataGridViewCheckBoxColumn6.Name = "addon"
        DataGridViewCheckBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewCheckBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCheckBoxColumn6.Visible = True
        'DataGridViewCheckBoxColumn7
        DataGridViewCheckBoxColumn7.DataPropertyName = "diminishing"
        DataGridViewCheckBoxColumn7.HeaderText = "Dim"
        DataGridViewCheckBoxColumn7.Name = "diminishing"
        DataGridViewCheckBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewCheckBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCheckBoxColumn7.Visible = True
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn33)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn39)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn40)
        DataGridViewLoans.Columns.Add(DataGridViewCheckBoxColumn5)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn43)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn42)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn45)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn44)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn46)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn47)
        DataGridViewLoans.Columns.Add(DataGridViewCheckBoxColumn6)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn34)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn35)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn36)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn37)
        DataGridViewLoans.Columns.Add(DataGridViewTextBoxColumn38)
        DataGridViewLoans.Columns.Add(DataGridViewCheckBoxColumn7)

        'DataGridViewLoanHistory
        DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewCheckBoxColumn8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewCheckBoxColumn9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        'DataGridViewTextBoxColumn52
        DataGridViewTextBoxColumn52.DataPropertyName = "idloan"
        DataGridViewTextBoxColumn52.HeaderText = "idloan"
        DataGridViewTextBoxColumn52.Name = "idloan"
        DataGridViewTextBoxColumn52.Visible = False
        'DataGridViewTextBoxColumn53
        DataGridViewTextBoxColumn53.DataPropertyName = "idgl4"
        DataGridViewTextBoxColumn53.HeaderText = "idgl4"
        DataGridViewTextBoxColumn53.Name = "idgl4"
        DataGridViewTextBoxColumn53.Visible = False
        'DataGridViewTextBoxColumn54
        DataGridViewTextBoxColumn54.DataPropertyName = "idclient"
        DataGridViewTextBoxColumn54.HeaderText = "idclient"
        DataGridViewTextBoxColumn54.Name = "idclient"
        DataGridViewTextBoxColumn54.Visible = False
        'DataGridViewTextBoxColumn55
        DataGridViewTextBoxColumn55.DataPropertyName = "principal"
        DataGridViewTextBoxColumn55.HeaderText = "principal"
        DataGridViewTextBoxColumn55.Name = "principal"
        DataGridViewTextBoxColumn55.Visible = False
        'DataGridViewTextBoxColumn56
        DataGridViewTextBoxColumn56.DataPropertyName = "interest"
        DataGridViewTextBoxColumn56.HeaderText = "interest"
        DataGridViewTextBoxColumn56.Name = "interest"
        DataGridViewTextBoxColumn56.Visible = False
        'DataGridViewTextBoxColumn58
        DataGridViewTextBoxColumn58.DataPropertyName = "service_fee"
        DataGridViewTextBoxColumn58.HeaderText = "service"
        DataGridViewTextBoxColumn58.Name = "service"
        DataGridViewTextBoxColumn58.Visible = False
        'DataGridViewTextBoxColumn59
        DataGridViewTextBoxColumn59.DataPropertyName = "doc_num"
        DataGridViewTextBoxColumn59.HeaderText = "Reference"
        DataGridViewTextBoxColumn59.Name = "doc_num"
        DataGridViewTextBoxColumn59.Width = 80
        DataGridViewTextBoxColumn59.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn59.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        'DataGridViewTextBoxColumn60
        DataGridViewTextBoxColumn60.DataPropertyName = "short_name"
        DataGridViewTextBoxColumn60.HeaderText = "Loan"
        DataGridViewTextBoxColumn60.Name = "short_name"
        DataGridViewTextBoxColumn60.Width = 100
        DataGridViewTextBoxColumn60.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn60.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        'DataGridViewCheckBoxColumn8
        DataGridViewCheckBoxColumn8.DataPropertyName = "closed"
        DataGridViewCheckBoxColumn8.HeaderText = "Closed"
        DataGridViewCheckBoxColumn8.Name = "closed"
        DataGridViewCheckBoxColumn8.Width = 50
        DataGridViewCheckBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'DataGridViewTextBoxColumn62
        DataGridViewTextBoxColumn62.DataPropertyName = "loan_amount"
        DataGridViewTextBoxColumn62.HeaderText = "Loan Amount"
        DataGridViewTextBoxColumn62.Name = "loan_amount"
        DataGridViewTextBoxColumn62.Width = 150
        DataGridViewTextBoxColumn62.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn62.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn62.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn62.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn63
        DataGridViewTextBoxColumn63.DataPropertyName = "date_granted"
        DataGridViewTextBoxColumn63.HeaderText = "Granted"
        DataGridViewTextBoxColumn63.Name = "date_granted"
        DataGridViewTextBoxColumn63.Width = 70
        DataGridViewTextBoxColumn63.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn63.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        DataGridViewTextBoxColumn63.DefaultCellStyle.Format = "MMM-dd-yy"
        DataGridViewTextBoxColumn63.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn64
        DataGridViewTextBoxColumn64.DataPropertyName = "amortization"
        DataGridViewTextBoxColumn64.HeaderText = "Amort"
        DataGridViewTextBoxColumn64.Name = "amortization"
        DataGridViewTextBoxColumn64.Width = 70
        DataGridViewTextBoxColumn64.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn64.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        DataGridViewTextBoxColumn64.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn64.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn65
        DataGridViewTextBoxColumn65.DataPropertyName = "maturity"
        DataGridViewTextBoxColumn65.HeaderText = "Maturity"
        DataGridViewTextBoxColumn65.Name = "maturity"
        DataGridViewTextBoxColumn65.Width = 70
        DataGridViewTextBoxColumn65.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn65.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        DataGridViewTextBoxColumn65.DefaultCellStyle.Format = "MMM-dd-yy"
        DataGridViewTextBoxColumn65.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn66
        DataGridViewTextBoxColumn66.DataPropertyName = "terms"
        DataGridViewTextBoxColumn66.HeaderText = "Terms"
        DataGridViewTextBoxColumn66.Name = "terms"
        DataGridViewTextBoxColumn66.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn66.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn66.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewCheckBoxColumn9
        DataGridViewCheckBoxColumn9.DataPropertyName = "addon"
        DataGridViewCheckBoxColumn9.HeaderText = "Add-on"
        DataGridViewCheckBoxColumn9.Name = "addon"
        DataGridViewCheckBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewCheckBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCheckBoxColumn9.Visible = False
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn52)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn59)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn60)
        DataGridViewLoanHistory.Columns.Add(DataGridViewCheckBoxColumn8)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn62)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn64)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn63)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn65)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn66)
        DataGridViewLoanHistory.Columns.Add(DataGridViewCheckBoxColumn9)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn53)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn54)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn55)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn56)
        DataGridViewLoanHistory.Columns.Add(DataGridViewTextBoxColumn58)

        'DataGridViewLoanHistoryDetail
        DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        'DataGridViewTextBoxColumn67
        DataGridViewTextBoxColumn67.DataPropertyName = "idtrandet"
        DataGridViewTextBoxColumn67.HeaderText = "idtrandet"
        DataGridViewTextBoxColumn67.Name = "idtrandet"
        DataGridViewTextBoxColumn67.Visible = False
        'DataGridViewTextBoxColumn77
        DataGridViewTextBoxColumn77.DataPropertyName = "idtran"
        DataGridViewTextBoxColumn77.HeaderText = "idtran"
        DataGridViewTextBoxColumn77.Name = "idtran"
        DataGridViewTextBoxColumn77.Visible = False
        'DataGridViewTextBoxColumn73
        DataGridViewTextBoxColumn73.DataPropertyName = "idgl4"
        DataGridViewTextBoxColumn73.HeaderText = "idgl4"
        DataGridViewTextBoxColumn73.Name = "idgl4"
        DataGridViewTextBoxColumn73.Visible = False
        'DataGridViewTextBoxColumn68
        DataGridViewTextBoxColumn68.DataPropertyName = "doc_date"
        DataGridViewTextBoxColumn68.HeaderText = "Date"
        DataGridViewTextBoxColumn68.Name = "doc_date"
        DataGridViewTextBoxColumn68.Width = 80
        DataGridViewTextBoxColumn68.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn68.ReadOnly = True
        DataGridViewTextBoxColumn68.DefaultCellStyle.Format = "MMM-dd-yy"
        DataGridViewTextBoxColumn68.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn69
        DataGridViewTextBoxColumn69.DataPropertyName = "doc_type"
        DataGridViewTextBoxColumn69.HeaderText = "Ref"
        DataGridViewTextBoxColumn69.Name = "doc_type"
        DataGridViewTextBoxColumn69.Width = 40
        DataGridViewTextBoxColumn69.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn69.ReadOnly = True
        'DataGridViewTextBoxColumn71
        DataGridViewTextBoxColumn71.DataPropertyName = "doc_num"
        DataGridViewTextBoxColumn71.HeaderText = "Number"
        DataGridViewTextBoxColumn71.Name = "doc_num"
        DataGridViewTextBoxColumn71.Width = 80
        DataGridViewTextBoxColumn71.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn71.ReadOnly = True
        DataGridViewTextBoxColumn71.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn72
        DataGridViewTextBoxColumn72.DataPropertyName = "debit"
        DataGridViewTextBoxColumn72.HeaderText = "Debit"
        DataGridViewTextBoxColumn72.Name = "debit"
        DataGridViewTextBoxColumn72.Width = 100
        DataGridViewTextBoxColumn72.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn72.ReadOnly = True
        DataGridViewTextBoxColumn72.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn72.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn74
        DataGridViewTextBoxColumn74.DataPropertyName = "credit"
        DataGridViewTextBoxColumn74.HeaderText = "Credit"
        DataGridViewTextBoxColumn74.Name = "credit"
        DataGridViewTextBoxColumn74.Width = 100
        DataGridViewTextBoxColumn74.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn74.ReadOnly = True
        DataGridViewTextBoxColumn74.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn74.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn75
        DataGridViewTextBoxColumn75.DataPropertyName = "balance"
        DataGridViewTextBoxColumn75.HeaderText = "Balance"
        DataGridViewTextBoxColumn75.Name = "balance"
        DataGridViewTextBoxColumn75.Width = 100
        DataGridViewTextBoxColumn75.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn75.ReadOnly = True
        DataGridViewTextBoxColumn75.DefaultCellStyle.Format = "N2"
        DataGridViewTextBoxColumn75.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        'DataGridViewTextBoxColumn76
        DataGridViewTextBoxColumn76.DataPropertyName = "check_in"
        DataGridViewTextBoxColumn76.HeaderText = "Chk"
        DataGridViewTextBoxColumn76.Name = "check_in"
        DataGridViewTextBoxColumn76.Width = 40
        DataGridViewTextBoxColumn76.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn76.ReadOnly = True
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn67)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn68)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn69)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn71)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn72)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn74)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn75)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn76)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn77)
        DataGridViewLoanHistoryDetail.Columns.Add(DataGridViewTextBoxColumn73)
    End Sub
End Class
