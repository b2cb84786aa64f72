' Sets up the car loan application form: the fields holding its data sources, selection dialogs
' and state flags, and the handlers that run on construction, load, key presses, close and cancel.
' Each MySQL-backed area of the form gets its own adapter, DataSet and BindingSource, all created
' together with the form. The constructor builds the amortization and co-maker grid columns by
' hand and binds each column to a result field through its DataPropertyName. The Load handler
' reads the user's add right. The close path first undoes an unfinished add, and on closing it
' saves two account IDs to user settings.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports MySql.Data.Types


Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0

    ''' <summary>
    ''' Each adapter, DataSet and BindingSource triple is created when the form is constructed, so
    ''' every triple exists before Load runs and before any handler first touches it.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterTranDetCV As New MySqlDataAdapter
    Dim myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource

    Dim myAdapterCheck As New MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    Dim myAdapterPDC As New MySqlDataAdapter
    Dim myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource

    Dim myAdapterLoanSelect As New MySqlDataAdapter
    Dim myDataSetLoanSelect As New DataSet
    Dim myBindingSourceLoanSelect As New BindingSource

    Dim myAdapterLoan As New MySqlDataAdapter
    Dim myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource

    Dim myAdapterAmortization As New MySqlDataAdapter
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource

    Dim myAdapterComaker As New MySqlDataAdapter
    Dim myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource

    ''' <summary>
    ''' These three DataSets have no adapter or BindingSource of their own among these fields.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet

    ''' <summary>
    ''' Stays False until BasicForm_Load replaces it with the result of GetAddRight for the current
    ''' user.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim loaded_data As Boolean = False


    Dim Add_Mode As Boolean = False

    Dim DocType_ID As String = ""

    ''' <summary>
    ''' The selection and printing dialogs are built once, together with the form, not each time one
    ''' is opened.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectClient As New frmSelectClient
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectLoanAll As New frmSelectLoan_Housing
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    Dim fPrintingLoanApplication As New frmPrintingLoanApplication

    Dim myCommandTranExist As New MySqlCommand
    ''' <summary>
    ''' All of these IDs start at 0 until the form assigns them.
    ''' </summary>
    Dim IDTran As Integer = 0
    Dim IDBank As Integer = 0
    Dim IDBankPDC As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDCheck As Integer = 0

    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectBankPDC As New frmSelectBank
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fReportClientStatement As New frmReportClientStatement2

    Dim fImportAmortization As New frmImportAmortization
    Dim CV_iddoc_num As String = ""

    Dim decimal_point As Boolean = False


    ''' <summary>
    ''' The four rate flags all start False.
    ''' </summary>
    Dim r_straight As Boolean = False
    Dim r_dim As Boolean = False
    Dim r_addon As Boolean = False
    Dim r_deducted As Boolean = False

    ''' <summary>
    ''' Both IDs start empty. On closing they are written to the car loan settings, whatever value
    ''' they hold at that moment.
    ''' </summary>
    Dim Housing_Loan_Code_ID As String = ""
    Dim Housing_Loan_Insurance_ID As String = ""

    Dim fSelectGL_All As New frmSelectGL_All

    ''' <summary>
    ''' The button caption doubles as the mode flag. "Cancel" means an add is in progress: the
    ''' caption reverts, the new record's document number is released through DocumentUnUsed,
    ''' Loan_ID is restored from Loan_ID_BeforeAdd, and the loan is reloaded and the layout
    ''' re-enabled. Any other caption closes the form, which raises FormClosing.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            ' Reads the document number from row 0 of the first loan table, so that table must
            ' hold a row here. The field is converted to String implicitly, so a DBNull value
            ' would fail at this line.
            Dim doc_num As String = myDataSetLoan.Tables(0).Rows(0)!iddoc_num
            DocumentUnUsed(doc_num)
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent runs first because every grid configured below is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)

        dgvTranDet.Dock = DockStyle.Fill

        ' All columns are declared together and only instantiated inside the With block for the
        ' grid that owns them.
        Dim colAmount, colBalance, colLoanBalance, colDatePayment, colIdAmort, colInterest, colPayOrder, colPrincipal, colService, colServiceBalance, colTotalAmort, colAccountName, colCoAmount, colClientCode, colDocNum, colGl4Name, colIdAccountRegister, colIdClient, colIdComaker, colIdGl4, colIdLoan As DataGridViewTextBoxColumn

        With DataGridViewAmortization
            colIdAmort = New DataGridViewTextBoxColumn
            colPayOrder = New DataGridViewTextBoxColumn
            colDatePayment = New DataGridViewTextBoxColumn
            colAmount = New DataGridViewTextBoxColumn
            colService = New DataGridViewTextBoxColumn
            colInterest = New DataGridViewTextBoxColumn
            colPrincipal = New DataGridViewTextBoxColumn
            colBalance = New DataGridViewTextBoxColumn
            colServiceBalance = New DataGridViewTextBoxColumn
            colTotalAmort = New DataGridViewTextBoxColumn
            colLoanBalance = New DataGridViewTextBoxColumn

            ' Hidden key column: the row's idamort stays reachable through the grid's cells
            ' without being displayed.
            With colIdAmort
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Visible = False
            End With

            ' Dates are displayed as month-day-year, for example 03-15-2024, and right-aligned
            ' like the numeric columns.
            With colDatePayment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' The "n0" format shows the payment number with no decimals, so 12 is shown as 12.
            With colPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' This column's caption is "Amortization" but it binds to the "amount" field. The N2
            ' format shows 1234.5 as 1,234.50.
            With colAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colService
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' The service balance, total amortization and loan balance columns below are all
            ' hidden. Their values are still loaded into each row, so they can be read from the
            ' grid.
            With colServiceBalance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            With colTotalAmort
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            With colLoanBalance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            ' The display order comes from the order of these Add calls, not the creation order.
            ' The visible columns read Pay No., Date, Principal, Interest, Service Fee,
            ' Amortization, Balance.
            .Columns.Add(colIdAmort)
            .Columns.Add(colPayOrder)
            .Columns.Add(colDatePayment)
            .Columns.Add(colPrincipal)
            .Columns.Add(colInterest)
            .Columns.Add(colService)
            .Columns.Add(colAmount)
            .Columns.Add(colBalance)
            .Columns.Add(colServiceBalance)
            .Columns.Add(colTotalAmort)
            .Columns.Add(colLoanBalance)
        End With

        ' Co-maker grid: four read-only text columns, five hidden key columns, and a visible
        ' amount column. The name column uses Fill, so it takes up whatever width the fixed 100-
        ' and 150-pixel columns leave.
        With DataGridViewCoMaker
            colDocNum = New DataGridViewTextBoxColumn
            colClientCode = New DataGridViewTextBoxColumn
            colAccountName = New DataGridViewTextBoxColumn
            colGl4Name = New DataGridViewTextBoxColumn
            colIdComaker = New DataGridViewTextBoxColumn
            colIdLoan = New DataGridViewTextBoxColumn
            colIdAccountRegister = New DataGridViewTextBoxColumn
            colIdClient = New DataGridViewTextBoxColumn
            colIdGl4 = New DataGridViewTextBoxColumn
            colCoAmount = New DataGridViewTextBoxColumn

            With colDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With colClientCode
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With colAccountName
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With colGl4Name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            ' The hidden ID columns carry the keys of each co-maker row, its loan, account
            ' register entry, client and GL account, without showing them.
            With colIdComaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With

            With colIdLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With

            With colIdAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            With colIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With colIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            ' The only visible column here that sets no ReadOnly of its own. Its name "amount" is
            ' the same as a column in the amortization grid, but each grid keeps its own column
            ' collection.
            With colCoAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Add(colDocNum)
            .Columns.Add(colClientCode)
            .Columns.Add(colAccountName)
            .Columns.Add(colGl4Name)
            .Columns.Add(colIdComaker)
            .Columns.Add(colIdLoan)
            .Columns.Add(colIdAccountRegister)
            .Columns.Add(colIdClient)
            .Columns.Add(colIdGl4)
            .Columns.Add(colCoAmount)
        End With
    End Sub


    ''' <summary>
    ''' CheckforChanges runs before the settings are written. The two IDs are then saved under the
    ''' car loan setting keys and persisted by Settings.Save on every pass through this handler.
    ''' </summary>
    Private Sub BasicForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
        With My.Settings
            .Car_Loan_Code = Housing_Loan_Code_ID
            .Car_Loan_Insurance = Housing_Loan_Insurance_ID
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' The Select Case and each If below are tested independently, so one key press goes through
    ''' all of them. The Tab case only suppresses the key press.
    ''' </summary>
    Private Sub BasicForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' Keys.Add is the numeric keypad plus. With no starting number entered, the starting
            ' number button is clicked first, and AddNewRecord runs after that either way.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then
                    Me.ButtonStartingNumber.PerformClick()
                End If
                Me.AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.Tab
                e.SuppressKeyPress = True
        End Select

        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not match and does not save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        ' Ctrl+N calls AddNewRecord directly and skips the empty starting-number check done for
        ' keypad plus.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If

        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If

        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If

        If e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ReleaseLoan()
        End If

        ' Keys.Divide is the numeric keypad slash, which triggers the search button.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

    End Sub


    ''' <summary>
    ''' The add right is looked up once, at load, for the current user against the "TRANSACTION-LOAN
    ''' APPLICATION" entry.
    ''' </summary>
    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        ' Selecting the other-details page first shows it once before the form appears, so
        ' WinForms creates that page's controls. The loan application page is then left as the
        ' selected tab.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        ' The amortization grid is docked to fill its container at load time. The transaction
        ' detail grid is docked in the constructor instead.
        DataGridViewAmortization.Dock = DockStyle.Fill

    End Sub


End Class
