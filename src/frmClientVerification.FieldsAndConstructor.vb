' Holds the data objects, child forms and flags for a client verification window, builds the fixed
' columns of three of its grids, and maps keys to its buttons. Each data view on the form has its
' own MySqlDataAdapter, DataSet and, in most cases, BindingSource, so one view can be refilled
' without disturbing the others. The constructor calls InitializeComponent first, applies a shared
' grid setup to nine grids, and then adds columns whose DataPropertyName values must match the
' column names in the tables later bound to those grids. The KeyDown handler turns keys into
' button clicks or focus changes, and for several keys the action depends on which tab of
' TabControl1 is selected.
Imports MySql.Data.MySqlClient
Partial Public Class frmClientVerification
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only closes the window. Cleanup that must happen on close belongs in the form's closing
    ''' events, because Close raises them.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' close Form
        Me.Close()
    End Sub

#Region "Datasets Diclaration"
    '-------- Declare MySQl Object
    '-------- Declare Datasets and Datatable Table Fields
    '-------- Server Side table fields
    '-------- Dataset : DATASET SECTION Must be the DATASET in the Fill_Module
    '-------- BindingSource : provides a simple programming model to your application when it relates to data. 
    '                  It encapsulates information about multiple data source names.
    '-------- DataAdapter : is an object that connects to a database to fill the DataSet. Then, it connects back to the database to update the data there, based on operations performed while the DataSet holds the data."	
    '
    Private myAdapterClientSelect As New MySqlDataAdapter
    ''' <summary>
    ''' Each adapter, DataSet and BindingSource group belongs to one data view. Keeping them
    ''' separate means filling or clearing one DataSet leaves the rows of the other views untouched.
    ''' </summary>
    Private myDataSetClientSelect As New DataSet
    Private myBindingSourceClientSelect As New BindingSource

    ''' <summary>
    ''' The adapter and DataSet are created together with the form, so every later fill reuses these
    ''' same objects rather than replacing them.
    ''' </summary>
    Private myAdapterClient As New MySqlDataAdapter
    Private myDataSetClient As New DataSet
    Private myBindingSourceClient As New BindingSource

    ''' <summary>
    ''' Image rows get their own DataSet, so image data stays apart from the rows in the main client
    ''' DataSet.
    ''' </summary>
    Private myAdapterClientImage As New MySqlDataAdapter
    Private myDataSetClientImage As New DataSet
    Private myBindingSourceClientImage As New BindingSource

    Private myAdapterBeneficiary As New MySqlDataAdapter
    Private myDataSetBeneficiary As New DataSet
    Private myBindingSourceBeneficiary As New BindingSource

    ''' <summary>
    ''' The accounts and account details groups feed DataGridViewAccounts and
    ''' DataGridViewAccountsDetails, whose columns the constructor defines by column name.
    ''' </summary>
    Private myAdapterAccounts As New MySqlDataAdapter
    Private myDataSetAccounts As New DataSet
    Private myBindingSourceAccounts As New BindingSource

    ''' <summary>
    ''' The debit accounts groups mirror the accounts groups, giving DataGridViewDebitAccounts and
    ''' its details grid their own data.
    ''' </summary>
    Private myAdapterDebitAccounts As New MySqlDataAdapter
    Private myDataSetDebitAccounts As New DataSet
    Private myBindingSourceDebitAccounts As New BindingSource

    Private myAdapterAccountsDetails As New MySqlDataAdapter
    Private myDataSetAccountsDetails As New DataSet
    Private myBindingSourceAccountsDetails As New BindingSource

    Private myAdapterDebitAccountsDetails As New MySqlDataAdapter
    Private myDataSetDebitAccountsDetails As New DataSet
    Private myBindingSourceDebitAccountsDetails As New BindingSource

    ''' <summary>
    ''' The loans, loan details and loan history groups work the same way as the account groups. The
    ''' numbered Details2 sets are a second, independent fill target.
    ''' </summary>
    Private myAdapterLoans As New MySqlDataAdapter
    Private myDataSetLoans As New DataSet
    Private myBindingSourceLoans As New BindingSource

    Private myAdapterLoansDetails As New MySqlDataAdapter
    Private myDataSetLoansDetails As New DataSet
    Private myBindingSourceLoansDetails As New BindingSource

    Private myAdapterLoansDetails2 As New MySqlDataAdapter
    Private myDataSetLoansDetails2 As New DataSet
    Private myBindingSourceLoansDetails2 As New BindingSource

    Private myAdapterLoanHistory As New MySqlDataAdapter
    Private myDataSetLoanHistory As New DataSet
    Private myBindingSourceLoanHistory As New BindingSource

    Private myAdapterLoanHistoryDetails As New MySqlDataAdapter
    Private myDataSetLoanHistoryDetails As New DataSet
    Private myBindingSourceLoanHistoryDetails As New BindingSource

    ''' <summary>
    ''' Unlike most groups, this one has no BindingSource, so its DataSet is not bound through a
    ''' BindingSource declared here.
    ''' </summary>
    Private myAdapterLoanHistoryDetails2 As New MySqlDataAdapter
    Private myDataSetLoanHistoryDetails2 As New DataSet

    '' Declare Datasets of Types in Lookupedits
    Private myDataSetClient_Category As New DataSet
    ''' <summary>
    ''' These DataSets have no adapter or BindingSource of their own, so whatever fills them has to
    ''' supply one.
    ''' </summary>
    Private myDataSetClient_Type As New DataSet
    Private myDataSetGroup_Area As New DataSet
    Private myDataSetCluster As New DataSet
    Private myDataSetRank As New DataSet
    Private myDataSetGender As New DataSet
    Private myDataSetCivilStatus As New DataSet
    Private myDataSetClientBranch As New DataSet
#End Region
    '
    '
#Region "EDIT Variables"
    '----------Manage Controller If data is Loaded
    Private loaded_data As Boolean = False
    ''' <summary>
    ''' Add_Mode, AddRight and privacy_Right are Public, so a caller can set them on the instance
    ''' before showing the form. Each starts as False, so nothing is enabled unless the caller sets
    ''' it.
    ''' </summary>
    Public Add_Mode As Boolean = False
    Public AddRight As Boolean = False
    Public privacy_Right As Boolean = False
#End Region
    '

#Region "All Child forms that the user can open"
    '----------- (client) Manage Add / Edit / Delete / Search
    Private fClientType As New frmClientType
    ''' <summary>
    ''' Each child form is created with New when this form is constructed. A handler that shows one
    ''' reuses this same instance unless the field is reassigned.
    ''' </summary>
    Private fClientBranch As New frmClientBranch
    Private fGroupArea As New frmGroupArea
    Private fCluster As New frmCluster
    Private fRank As New frmRank
    Private fImageLargeDisplay As New frmImageLargeDisplay

    '-------Accounts
    Private fPassbookAccounts As New frmPrintingPassbookAccounts
    ''' <summary>
    ''' The passbook, custom passbook and ledger printing forms for accounts are held next to their
    ''' loan counterparts below. Each pair is a separate instance, so their state is not shared.
    ''' </summary>
    Private fCustomPassbookAccounts As New frmPrintingCustomPassbookAccounts
    Private fLedgerAccounts As New frmPrintingLedgerAccounts

    '-------loans
    Private fPassbookLoans As New frmPrintingPassbookLoans
    Private fCustomPassbookLoans As New frmPrintingCustomPassbookLoans
    Private fLedgerLoans As New frmPrintingLedgerLoans

    Private fPrintingPassbookName As New frmPrintingCustomPassbookName
    Private fReportClientStatement As New frmReportClientStatement

    ''' <summary>
    ''' The client statement report forms are created with this form, even if they are never opened.
    ''' </summary>
    Private fReportClientStatement3 As New frmReportClientStatement3
    Private fReportClientStatement4 As New frmReportClientStatement4
    Private fReportClientStatementCredit As New frmReportClientStatementCredit

    ''' <summary>
    ''' fSelectClient is the one client selection form for this window. It is built once together
    ''' with the form.
    ''' </summary>
    Private fSelectClient As New frmSelectClient

#End Region
    '
#Region "Interest Code"
    ''' <summary>
    ''' interest_code starts as an empty string. Code that reads it before it is assigned gets that
    ''' empty value, not Nothing.
    ''' </summary>
    Private interest_code As String = ""
#End Region

#Region "Setup for client histories"
    ' globals
    Private fAmortization As New frmAmortization
    ''' <summary>
    ''' The amortization, co-maker and notes forms are created when this form is constructed, like
    ''' the child forms above.
    ''' </summary>
    Private fCoMaker As New frmCoMaker
    Private fNotes As New frmNotes
#End Region

#Region "Privacy LTD Rights LOAN"
    ''' <summary>
    ''' The privacy check flag starts as False, and the three amounts start at zero. Until they are
    ''' set, any comparison against these amounts uses 0.0.
    ''' </summary>
    Private privacy_account_check As Boolean = False
    Private privacy_account_amount As Double = 0.0
    Private privacy_account_amount2 As Double = 0.0
    Private privacy_account_amount3 As Double = 0.0
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every grid used below is created by it. Touching
    ''' a grid before that call would fail with a null reference.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Nine grids get the shared Set_DataGridview_Properties5 setup. Only the accounts, account
        ' details and loan history detail grids then get explicit columns here.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoans)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoansDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoanHistory)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)
        ' The selection mode is set after the shared setup call. Whatever that call assigns,
        ' clicking any cell in these two grids selects the whole row.
        DataGridViewLoans.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoansDetails.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccounts)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewBeneficiary)

        ' The column variables are declared up front, one group per grid. Each is assigned a new
        ' column inside the With block for its grid.
        Dim colAccClosed As DataGridViewCheckBoxColumn
        Dim colAccIdAccountRegister, colAccDocNum, colAccShortName, colAccGl4Code, colAccIdGl4, colAccDebit As DataGridViewTextBoxColumn
        Dim colDetIdTranDet, colDetDocDate, colDetDocType, colDetDocNum, colDetDebit, colDetCredit, colDetInterest, colDetBalance, colDetCheckIn As DataGridViewTextBoxColumn
        Dim colHisIdTranDet, colHisIdTran, colHisItemNo, colHisDocDate, colHisDocType, colHisDocNum, colHisDebit, colHisCredit, colHisBalance, colHisCheckIn, colHisPrincipal, colHisInterest, colHisService, colHisIdGl4, colHisPayment As DataGridViewTextBoxColumn

        '-------- Accounts
        With DataGridViewAccounts
            ' Each column is a new object, because a DataGridViewColumn can belong to only one
            ' grid. The doc_num column of another grid therefore cannot reuse these instances.
            colAccIdAccountRegister = New DataGridViewTextBoxColumn
            colAccDocNum = New DataGridViewTextBoxColumn
            colAccShortName = New DataGridViewTextBoxColumn
            colAccClosed = New DataGridViewCheckBoxColumn
            colAccGl4Code = New DataGridViewTextBoxColumn
            colAccIdGl4 = New DataGridViewTextBoxColumn
            colAccDebit = New DataGridViewTextBoxColumn

            ' The id column is hidden but still bound. Code can read the account register id from
            ' the selected row by the column name idaccount_register without showing it.
            With colAccIdAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            ' Name is the key used to find the cell in code, and DataPropertyName binds it to the
            ' data column. Here both are doc_num, while the header shows Reference.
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
            With colAccGl4Code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ' idgl4 is hidden even though it has a width. That width only matters if the column is
            ' made visible.
            With colAccIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            ' The closed column is a check box bound to the closed field. It is read-only and,
            ' like every column here, cannot be sorted, so rows keep the order of the bound data.
            With colAccClosed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .FlatStyle = FlatStyle.Flat
                .ReadOnly = True
            End With
            ' debit is bound but hidden, so its value is available from the row without appearing
            ' in the grid.
            With colAccDebit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With

            ' The display order follows the order of the Add calls. Visible columns appear as
            ' Reference, Account, Code, Closed, even though the check box column was built fourth.
            .Columns.Add(colAccIdAccountRegister)
            .Columns.Add(colAccDocNum)
            .Columns.Add(colAccShortName)
            .Columns.Add(colAccGl4Code)
            .Columns.Add(colAccIdGl4)
            .Columns.Add(colAccClosed)
            .Columns.Add(colAccDebit)
        End With

        '-------- Accounts Details
        With DataGridViewAccountsDetails
            colDetIdTranDet = New DataGridViewTextBoxColumn
            colDetDocDate = New DataGridViewTextBoxColumn
            colDetDocType = New DataGridViewTextBoxColumn
            colDetDocNum = New DataGridViewTextBoxColumn
            colDetDebit = New DataGridViewTextBoxColumn
            colDetCredit = New DataGridViewTextBoxColumn
            colDetInterest = New DataGridViewTextBoxColumn
            colDetBalance = New DataGridViewTextBoxColumn
            colDetCheckIn = New DataGridViewTextBoxColumn

            ' idtrandet is hidden and identifies the transaction detail row behind each visible
            ' line.
            With colDetIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            ' The format MMM-dd-yy shows an abbreviated month name, a two-digit day and a
            ' two-digit year, separated by hyphens and right-aligned.
            With colDetDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' N2 groups thousands and keeps two decimals. For example, 1234.5 is shown as
            ' 1,234.50, and -1234.5 as -1,234.50.
            With colDetDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' check_in is a plain text column 40 pixels wide and shows whatever value the bound
            ' field holds.
            With colDetCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' These columns use the same Name values as columns of the other grids, such as
            ' doc_num and debit. That works because names only need to be unique within one grid.
            .Columns.Add(colDetIdTranDet)
            .Columns.Add(colDetDocDate)
            .Columns.Add(colDetDocType)
            .Columns.Add(colDetDocNum)
            .Columns.Add(colDetDebit)
            .Columns.Add(colDetCredit)
            .Columns.Add(colDetInterest)
            .Columns.Add(colDetBalance)
            .Columns.Add(colDetCheckIn)
        End With

        '-------- Loan History Details
        With DataGridViewLoanHistoryDetail
            ' The loan history detail grid has fifteen columns. Three of them (idtran, idtrandet
            ' and idgl4) are hidden keys that can be read from the selected row.
            colHisIdTranDet = New DataGridViewTextBoxColumn
            colHisIdTran = New DataGridViewTextBoxColumn
            colHisItemNo = New DataGridViewTextBoxColumn
            colHisDocDate = New DataGridViewTextBoxColumn
            colHisDocType = New DataGridViewTextBoxColumn
            colHisDocNum = New DataGridViewTextBoxColumn
            colHisDebit = New DataGridViewTextBoxColumn
            colHisCredit = New DataGridViewTextBoxColumn
            colHisBalance = New DataGridViewTextBoxColumn
            colHisCheckIn = New DataGridViewTextBoxColumn
            colHisPrincipal = New DataGridViewTextBoxColumn
            colHisInterest = New DataGridViewTextBoxColumn
            colHisService = New DataGridViewTextBoxColumn
            colHisIdGl4 = New DataGridViewTextBoxColumn
            colHisPayment = New DataGridViewTextBoxColumn

            With colHisIdTran
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With
            With colHisIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            With colHisIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            ' The AutoSizeMode ColumnHeader setting sizes the column to fit its header text No,
            ' instead of using a fixed width.
            With colHisItemNo
                .DataPropertyName = "item_no"
                .HeaderText = "No"
                .Name = "item_no"
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHisDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' The AutoSizeMode DisplayedCells setting resizes the column to fit the Ref values in
            ' the rows currently on screen, and the values are centered.
            With colHisDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            With colHisDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHisDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHisCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' The last DefaultCellStyle.Format assignment is the one in effect. With
            ' #,###.00;(#,###.00), -1234.5 shows as (1,234.50), and 0.5 shows as .50, with no
            ' leading zero.
            With colHisBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHisCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 30
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ' Principal, interest and service fee use the same parenthesised format as balance, so
            ' negative amounts in these columns appear in brackets.
            With colHisPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHisInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colHisService
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .ReadOnly = True
                .DefaultCellStyle.Format = "#,###.00;(#,###.00)"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Payment uses N2, not the parenthesised format, so a negative payment shows with a
            ' minus sign.
            With colHisPayment
                .DataPropertyName = "payment"
                .HeaderText = "Payment"
                .Name = "payment"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' The visible order is No, Date, Ref, Number, Debit, Credit, Balance, Principal,
            ' Interest, Service Fee, Payment, Chk. The hidden keys idtrandet, idtran and idgl4 sit
            ' at the edges.
            .Columns.Add(colHisIdTranDet)
            .Columns.Add(colHisIdTran)
            .Columns.Add(colHisItemNo)
            .Columns.Add(colHisDocDate)
            .Columns.Add(colHisDocType)
            .Columns.Add(colHisDocNum)
            .Columns.Add(colHisDebit)
            .Columns.Add(colHisCredit)
            .Columns.Add(colHisBalance)
            .Columns.Add(colHisPrincipal)
            .Columns.Add(colHisInterest)
            .Columns.Add(colHisService)
            .Columns.Add(colHisPayment)
            .Columns.Add(colHisCheckIn)
            .Columns.Add(colHisIdGl4)
        End With
    End Sub

    ''' <summary>
    ''' Every If here is checked on its own, with no ElseIf between the key groups, so one key press
    ''' can trigger more than one action.
    ''' </summary>
    Private Sub BasicForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The plain L test compares only KeyCode, so Ctrl+L also passes it. On tab index 2, focus
        ' goes first to TextBoxLineNumberLoans, and the Ctrl+L test below then moves it to
        ' TextBoxLineNumber.
        If e.KeyCode = Keys.L Then
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If
        ' Keys.Divide is the numeric keypad slash. Both it and Enter run a search through
        ' ButtonSearch.PerformClick, whichever control has focus when the event reaches this
        ' handler.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If
        If e.KeyCode = Keys.Return Then
            ButtonSearch.PerformClick()
        End If
        ' F8 picks a print button by tab: index 3 clicks ButtonPrint, and index 1 clicks
        ' ButtonPrintLoan. On any other tab, F8 does nothing.
        If e.KeyCode = Keys.F8 Then
            If TabControl1.SelectedIndex = 3 Then
                ButtonPrint.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ButtonPrintLoan.PerformClick()
            End If
        End If
        ' e.Modifiers = Keys.Control matches only when Control is the sole modifier. Ctrl+Shift+L
        ' therefore does not pass this test, but it still passes the plain L test above.
        If e.KeyCode = Keys.L And e.Modifiers = Keys.Control Then
            TextBoxLineNumber.Focus()
        End If
        ' Ctrl+P clicks ButtonPrint on any tab, unlike F8, which depends on the selected tab.
        If e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            ButtonPrint.PerformClick()
        End If
        ' Ctrl+V clicks ButtonViewImage, so a paste shortcut typed into a text box on this form
        ' also opens the image view when the key event reaches this handler.
        If e.KeyCode = Keys.V And e.Modifiers = Keys.Control Then
            ButtonViewImage.PerformClick()
        End If
    End Sub

End Class
