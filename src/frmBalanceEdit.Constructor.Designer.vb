Partial Class frmBalanceEdit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.myDataSetRemittance = New System.Data.DataSet
        Me.myAdapterClientSelect = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetClientSelect = New System.Data.DataSet
        Me.myBindingSourceClientSelect = New System.Windows.Forms.BindingSource
        Me.myAdapterClient = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetClient = New System.Data.DataSet
        Me.myBindingSourceClient = New System.Windows.Forms.BindingSource
        Me.myAdapterClientImage = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetClientImage = New System.Data.DataSet
        Me.myBindingSourceClientImage = New System.Windows.Forms.BindingSource
        Me.myAdapterBeneficiary = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetBeneficiary = New System.Data.DataSet
        Me.myBindingSourceBeneficiary = New System.Windows.Forms.BindingSource
        Me.myAdapterAccounts = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetAccounts = New System.Data.DataSet
        Me.myBindingSourceAccounts = New System.Windows.Forms.BindingSource
        Me.myAdapterAccountsDetails = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetAccountsDetails = New System.Data.DataSet
        Me.myBindingSourceAccountsDetails = New System.Windows.Forms.BindingSource
        Me.myAdapterLoans = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetLoans = New System.Data.DataSet
        Me.myBindingSourceLoans = New System.Windows.Forms.BindingSource
        Me.myAdapterLoansDetails = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetLoansDetails = New System.Data.DataSet
        Me.myBindingSourceLoansDetails = New System.Windows.Forms.BindingSource
        Me.myAdapterLoanHistory = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetLoanHistory = New System.Data.DataSet
        Me.myBindingSourceLoanHistory = New System.Windows.Forms.BindingSource
        Me.myAdapterLoanHistoryDetails = New MySql.Data.MySqlClient.MySqlDataAdapter
        Me.myDataSetLoanHistoryDetails = New System.Data.DataSet
        Me.myBindingSourceLoanHistoryDetails = New System.Windows.Forms.BindingSource
        Me.myDataSetClient_Category = New System.Data.DataSet
        Me.myDataSetClient_Type = New System.Data.DataSet
        Me.myDataSetGroup_Area = New System.Data.DataSet
        Me.myDataSetCluster = New System.Data.DataSet
        Me.myDataSetRank = New System.Data.DataSet
        Me.myDataSetGender = New System.Data.DataSet
        Me.myDataSetCivilStatus = New System.Data.DataSet
        Me.myDataSetClientBranch = New System.Data.DataSet
        Me.loaded_data = False
        Me.Add_Mode = False
        Me.AddRight = False
        Me.fClientType = New PririBex.frmClientType
        Me.fClientBranch = New PririBex.frmClientBranch
        Me.fGroupArea = New PririBex.frmGroupArea
        Me.fCluster = New PririBex.frmCluster
        Me.fRank = New PririBex.frmRank
        Me.fImageLargeDisplay = New PririBex.frmImageLargeDisplay
        Me.fPassbookAccounts = New PririBex.frmPrintingPassbookAccounts
        Me.fPrintingPassbookName = New PririBex.frmPrintingPassbookName
        Me.fPassbookLoans = New PririBex.frmPrintingPassbookLoans
        Me.fReportClientStatement = New PririBex.frmReportClientStatement
        Me.fSelectClient = New PririBex.frmSelectClient

        InitializeComponent()

        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewBeneficiary, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewAccounts, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewAccountsDetails, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoans, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoansDetails, 14, False, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoanHistory, 5, True, False)
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewLoanHistoryDetail, 10, True, False)

        Dim colBenDateEntered, colBenIdBeneficiary, colBenIdClient, colBenIdUsers, colBenName, colBenRelation, colBenUserName As DataGridViewTextBoxColumn
        Dim colAccClosed As DataGridViewCheckBoxColumn
        Dim colAccDocNum, colAccIdAccountRegister, colAccShortName As DataGridViewTextBoxColumn
        Dim colAccDetBalance, colAccDetCheckIn, colAccDetCredit, colAccDetDebit, colAccDetDocDate, colAccDetDocNum, colAccDetDocType, colAccDetIdTranDet As DataGridViewTextBoxColumn
        Dim colLoanAddon As DataGridViewCheckBoxColumn
        Dim colLoanAmortization As DataGridViewTextBoxColumn
        Dim colLoanClosed As DataGridViewCheckBoxColumn
        Dim colLoanDateGranted As DataGridViewTextBoxColumn
        Dim colLoanDiminishing As DataGridViewCheckBoxColumn
        Dim colLoanDocNum, colLoanIdClient, colLoanIdGl4, colLoanIdLoan, colLoanInterest, colLoanLoanAmount, colLoanMaturity, colLoanPrincipal, colLoanService, colLoanShortName, colLoanTerms, colLoanTotalLoanAmount As DataGridViewTextBoxColumn
        Dim colLoanDetBalance, colLoanDetCheckIn, colLoanDetCredit, colLoanDetDebit, colLoanDetDocDate, colLoanDetDocNum, colLoanDetDocType, colLoanDetGl4Code, colLoanDetIdGl4, colLoanDetIdTran, colLoanDetIdTranDet As DataGridViewTextBoxColumn
        Dim colLoanDetSelectedItem As DataGridViewCheckBoxColumn
        Dim colLoanDetShortName As DataGridViewTextBoxColumn
        Dim colHistAddon As DataGridViewCheckBoxColumn
        Dim colHistAmortization As DataGridViewTextBoxColumn
        Dim colHistClosed As DataGridViewCheckBoxColumn
        Dim colHistDateGranted, colHistDocNum, colHistIdClient, colHistIdGl4, colHistIdLoan, colHistInterest, colHistLoanAmount, colHistMaturity, colHistPrincipal, colHistService, colHistShortName, colHistTerms As DataGridViewTextBoxColumn
        Dim colHistDetBalance, colHistDetCheckIn, colHistDetCredit, colHistDetDebit, colHistDetDocDate, colHistDetDocNum, colHistDetDocType, colHistDetIdTranDet As DataGridViewTextBoxColumn

        With DataGridViewBeneficiary
            colBenIdBeneficiary = New DataGridViewTextBoxColumn
            colBenIdClient = New DataGridViewTextBoxColumn
            colBenName = New DataGridViewTextBoxColumn
            colBenRelation = New DataGridViewTextBoxColumn
            colBenDateEntered = New DataGridViewTextBoxColumn
            colBenIdUsers = New DataGridViewTextBoxColumn
            colBenUserName = New DataGridViewTextBoxColumn
            With colBenIdBeneficiary
                .DataPropertyName = "idbeneficiary"
                .HeaderText = "idbeneficiary"
                .Name = "idbeneficiary"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            With colBenIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            With colBenName
                .DataPropertyName = "name"
                .HeaderText = "Name"
                .Name = "name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With
            With colBenRelation
                .DataPropertyName = "relation"
                .HeaderText = "Relation"
                .Name = "relation"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With
            With colBenDateEntered
                .DataPropertyName = "date_entered"
                .HeaderText = "Date Entered"
                .Name = "date_entered"
                .Width = 80
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "d"
                .ReadOnly = True
            End With
            With colBenUserName
                .DataPropertyName = "user_name"
                .HeaderText = "Created by"
                .Name = "user_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colBenIdUsers
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With
            .Columns.Add(colBenIdBeneficiary)
            .Columns.Add(colBenIdClient)
            .Columns.Add(colBenName)
            .Columns.Add(colBenRelation)
            .Columns.Add(colBenDateEntered)
            .Columns.Add(colBenIdUsers)
            .Columns.Add(colBenUserName)
        End With

        With DataGridViewAccounts
            colAccIdAccountRegister = New DataGridViewTextBoxColumn
            colAccDocNum = New DataGridViewTextBoxColumn
            colAccShortName = New DataGridViewTextBoxColumn
            colAccClosed = New DataGridViewCheckBoxColumn
            With colAccIdAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            With colAccDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colAccShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colAccClosed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            .Columns.Add(colAccIdAccountRegister)
            .Columns.Add(colAccDocNum)
            .Columns.Add(colAccShortName)
            .Columns.Add(colAccClosed)
        End With

        With DataGridViewAccountsDetails
            colAccDetIdTranDet = New DataGridViewTextBoxColumn
            colAccDetDocDate = New DataGridViewTextBoxColumn
            colAccDetDocType = New DataGridViewTextBoxColumn
            colAccDetDocNum = New DataGridViewTextBoxColumn
            colAccDetDebit = New DataGridViewTextBoxColumn
            colAccDetCredit = New DataGridViewTextBoxColumn
            colAccDetBalance = New DataGridViewTextBoxColumn
            colAccDetCheckIn = New DataGridViewTextBoxColumn
            With colAccDetIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            With colAccDetDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAccDetDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colAccDetDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAccDetDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAccDetCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAccDetBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colAccDetCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            .Columns.Add(colAccDetIdTranDet)
            .Columns.Add(colAccDetDocDate)
            .Columns.Add(colAccDetDocType)
            .Columns.Add(colAccDetDocNum)
            .Columns.Add(colAccDetDebit)
            .Columns.Add(colAccDetCredit)
            .Columns.Add(colAccDetBalance)
            .Columns.Add(colAccDetCheckIn)
        End With

        With DataGridViewLoans
            colLoanIdLoan = New DataGridViewTextBoxColumn
            colLoanDocNum = New DataGridViewTextBoxColumn
            colLoanShortName = New DataGridViewTextBoxColumn
            colLoanClosed = New DataGridViewCheckBoxColumn
            colLoanLoanAmount = New DataGridViewTextBoxColumn
            colLoanTotalLoanAmount = New DataGridViewTextBoxColumn
            colLoanDateGranted = New DataGridViewTextBoxColumn
            colLoanMaturity = New DataGridViewTextBoxColumn
            colLoanAmortization = New DataGridViewTextBoxColumn
            colLoanTerms = New DataGridViewTextBoxColumn
            colLoanAddon = New DataGridViewCheckBoxColumn
            colLoanIdGl4 = New DataGridViewTextBoxColumn
            colLoanIdClient = New DataGridViewTextBoxColumn
            colLoanPrincipal = New DataGridViewTextBoxColumn
            colLoanInterest = New DataGridViewTextBoxColumn
            colLoanService = New DataGridViewTextBoxColumn
            colLoanDiminishing = New DataGridViewCheckBoxColumn
            With colLoanIdLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            With colLoanIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            With colLoanIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            With colLoanPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "principal"
                .Name = "principal"
                .Visible = False
            End With
            With colLoanInterest
                .DataPropertyName = "interest"
                .HeaderText = "interest"
                .Name = "interest"
                .Visible = False
            End With
            With colLoanService
                .DataPropertyName = "service_fee"
                .HeaderText = "service"
                .Name = "service"
                .Visible = False
            End With
            With colLoanDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            End With
            With colLoanShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Loan"
                .Name = "short_name"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            End With
            With colLoanClosed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            With colLoanLoanAmount
                .DataPropertyName = "loan_amount"
                .HeaderText = "Loan Amount"
                .Name = "loan_amount"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanTotalLoanAmount
                .DataPropertyName = "total_loan_amount"
                .HeaderText = "Total Loan Amount"
                .Name = "total_loan_amount"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            With colLoanDateGranted
                .DataPropertyName = "date_granted"
                .HeaderText = "Granted"
                .Name = "date_granted"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanAmortization
                .DataPropertyName = "amortization"
                .HeaderText = "Amortization"
                .Name = "amortization"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanMaturity
                .DataPropertyName = "maturity"
                .HeaderText = "Maturity"
                .Name = "maturity"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanTerms
                .DataPropertyName = "terms"
                .HeaderText = "Terms"
                .Name = "terms"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanAddon
                .DataPropertyName = "addon"
                .HeaderText = "Add-on"
                .Name = "addon"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = False
            End With
            With colLoanDiminishing
                .DataPropertyName = "diminishing"
                .HeaderText = "Dim"
                .Name = "diminishing"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = True
            End With
            .Columns.Add(colLoanIdLoan)
            .Columns.Add(colLoanDocNum)
            .Columns.Add(colLoanShortName)
            .Columns.Add(colLoanClosed)
            .Columns.Add(colLoanLoanAmount)
            .Columns.Add(colLoanTotalLoanAmount)
            .Columns.Add(colLoanAmortization)
            .Columns.Add(colLoanDateGranted)
            .Columns.Add(colLoanMaturity)
            .Columns.Add(colLoanTerms)
            .Columns.Add(colLoanAddon)
            .Columns.Add(colLoanIdGl4)
            .Columns.Add(colLoanIdClient)
            .Columns.Add(colLoanPrincipal)
            .Columns.Add(colLoanInterest)
            .Columns.Add(colLoanService)
            .Columns.Add(colLoanDiminishing)
            .SelectionMode = DataGridViewSelectionMode.CellSelect
        End With

        With DataGridViewLoansDetails
            colLoanDetIdTranDet = New DataGridViewTextBoxColumn
            colLoanDetIdTran = New DataGridViewTextBoxColumn
            colLoanDetDocDate = New DataGridViewTextBoxColumn
            colLoanDetDocType = New DataGridViewTextBoxColumn
            colLoanDetDocNum = New DataGridViewTextBoxColumn
            colLoanDetDebit = New DataGridViewTextBoxColumn
            colLoanDetCredit = New DataGridViewTextBoxColumn
            colLoanDetBalance = New DataGridViewTextBoxColumn
            colLoanDetCheckIn = New DataGridViewTextBoxColumn
            colLoanDetSelectedItem = New DataGridViewCheckBoxColumn
            colLoanDetShortName = New DataGridViewTextBoxColumn
            colLoanDetIdGl4 = New DataGridViewTextBoxColumn
            colLoanDetGl4Code = New DataGridViewTextBoxColumn
            With colLoanDetIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            With colLoanDetIdTran
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With
            With colLoanDetIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            With colLoanDetDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanDetDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colLoanDetDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanDetDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanDetCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanDetBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colLoanDetCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            With colLoanDetSelectedItem
                .DataPropertyName = "selected_item"
                .HeaderText = "Sel"
                .Name = "selected_item"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
                .FlatStyle = FlatStyle.Popup
                .DefaultCellStyle.ForeColor = Color.Red
                .Visible = False
            End With
            With colLoanDetShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colLoanDetGl4Code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            .Columns.Add(colLoanDetIdTranDet)
            .Columns.Add(colLoanDetIdTran)
            .Columns.Add(colLoanDetDocDate)
            .Columns.Add(colLoanDetDocType)
            .Columns.Add(colLoanDetDocNum)
            .Columns.Add(colLoanDetDebit)
            .Columns.Add(colLoanDetCredit)
            .Columns.Add(colLoanDetBalance)
            .Columns.Add(colLoanDetCheckIn)
            .Columns.Add(colLoanDetSelectedItem)
            .Columns.Add(colLoanDetShortName)
            .Columns.Add(colLoanDetGl4Code)
            .Columns.Add(colLoanDetIdGl4)
        End With

        With DataGridViewLoanHistory
            colHistIdLoan = New DataGridViewTextBoxColumn
            colHistDocNum = New DataGridViewTextBoxColumn
            colHistShortName = New DataGridViewTextBoxColumn
            colHistClosed = New DataGridViewCheckBoxColumn
            colHistLoanAmount = New DataGridViewTextBoxColumn
            colHistDateGranted = New DataGridViewTextBoxColumn
            colHistMaturity = New DataGridViewTextBoxColumn
            colHistAmortization = New DataGridViewTextBoxColumn
            colHistTerms = New DataGridViewTextBoxColumn
            colHistAddon = New DataGridViewCheckBoxColumn
            colHistIdGl4 = New DataGridViewTextBoxColumn
            colHistIdClient = New DataGridViewTextBoxColumn
            colHistPrincipal = New DataGridViewTextBoxColumn
            colHistInterest = New DataGridViewTextBoxColumn
            colHistService = New DataGridViewTextBoxColumn
            With colHistIdLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            With colHistIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            With colHistIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            With colHistPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "principal"
                .Name = "principal"
                .Visible = False
            End With
            With colHistInterest
                .DataPropertyName = "interest"
                .HeaderText = "interest"
                .Name = "interest"
                .Visible = False
            End With
            With colHistService
                .DataPropertyName = "service_fee"
                .HeaderText = "service"
                .Name = "service"
                .Visible = False
            End With
            With colHistDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            End With
            With colHistShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Loan"
                .Name = "short_name"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            End With
            With colHistClosed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            With colHistLoanAmount
                .DataPropertyName = "loan_amount"
                .HeaderText = "Loan Amount"
                .Name = "loan_amount"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistDateGranted
                .DataPropertyName = "date_granted"
                .HeaderText = "Granted"
                .Name = "date_granted"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistAmortization
                .DataPropertyName = "amortization"
                .HeaderText = "Amortization"
                .Name = "amortization"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistMaturity
                .DataPropertyName = "maturity"
                .HeaderText = "Maturity"
                .Name = "maturity"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistTerms
                .DataPropertyName = "terms"
                .HeaderText = "Terms"
                .Name = "terms"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistAddon
                .DataPropertyName = "addon"
                .HeaderText = "Add-on"
                .Name = "addon"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Visible = False
            End With
            .Columns.Add(colHistIdLoan)
            .Columns.Add(colHistDocNum)
            .Columns.Add(colHistShortName)
            .Columns.Add(colHistClosed)
            .Columns.Add(colHistLoanAmount)
            .Columns.Add(colHistAmortization)
            .Columns.Add(colHistDateGranted)
            .Columns.Add(colHistMaturity)
            .Columns.Add(colHistTerms)
            .Columns.Add(colHistAddon)
            .Columns.Add(colHistIdGl4)
            .Columns.Add(colHistIdClient)
            .Columns.Add(colHistPrincipal)
            .Columns.Add(colHistInterest)
            .Columns.Add(colHistService)
        End With

        With DataGridViewLoanHistoryDetail
            colHistDetIdTranDet = New DataGridViewTextBoxColumn
            colHistDetDocDate = New DataGridViewTextBoxColumn
            colHistDetDocType = New DataGridViewTextBoxColumn
            colHistDetDocNum = New DataGridViewTextBoxColumn
            colHistDetDebit = New DataGridViewTextBoxColumn
            colHistDetCredit = New DataGridViewTextBoxColumn
            colHistDetBalance = New DataGridViewTextBoxColumn
            colHistDetCheckIn = New DataGridViewTextBoxColumn
            With colHistDetIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            With colHistDetDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistDetDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colHistDetDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistDetDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistDetCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistDetBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHistDetCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            .Columns.Add(colHistDetIdTranDet)
            .Columns.Add(colHistDetDocDate)
            .Columns.Add(colHistDetDocType)
            .Columns.Add(colHistDetDocNum)
            .Columns.Add(colHistDetDebit)
            .Columns.Add(colHistDetCredit)
            .Columns.Add(colHistDetBalance)
            .Columns.Add(colHistDetCheckIn)
        End With

    End Sub

End Class
