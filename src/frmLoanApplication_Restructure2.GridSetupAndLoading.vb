' Code-behind for a loan application form that builds its amortization and co-maker grids in code,
' holds the data objects and selector dialogs it works with, and routes buttons and keyboard
' shortcuts to loan actions. The constructor adds unbound-by-default text columns whose
' DataPropertyName values must match the column names of the tables later bound to the grids. Each
' data table gets its own adapter, DataSet and BindingSource field, and the selector forms are
' created once with the form and reused. On load, three variable-date settings are read from
' stored variables and default values are written when missing. On closing, pending changes are
' checked and the three settings are written back.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' The button caption doubles as the mode flag: "Cancel" means an add is in progress, and
        ' anything else means the button simply closes the form.
        If btnClose.Text = "Cancel" Then
            'Add mode
            btnClose.Text = "Close"

            'save iddoc_num to unused document
            Dim iddoc_num As String = CStr(myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num"))
            DocumentUnUsed(iddoc_num)

            ' Returns to the loan that was showing before the add began, so the refresh reloads
            ' that record rather than the abandoned new one.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()

            TableLayout_Enable()

        Else
            ' Closing raises FormClosing, which runs CheckforChanges and saves the variable-date
            ' settings.
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds every grid column in code, so the column Name values used elsewhere to read cells
    ''' exist only because they are added here.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvTranDet)
        ' The same shared grid setup is applied to all four grids before any columns are added.
        Set_DataGridview_Properties5(DataGridViewAmortization)
        Set_DataGridview_Properties5(DataGridViewCoMaker)
        Set_DataGridview_Properties5(DataGridViewPDC)

        dgvTranDet.Dock = DockStyle.Fill

        With DataGridViewAmortization
            ' Hidden key column, kept so each grid row still carries its idamort value for code
            ' that reads it by column name.
            Dim ColumnAutoID As New DataGridViewTextBoxColumn
            With ColumnAutoID
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"

                .Visible = False
            End With

            Dim ColumnDatePayment As New DataGridViewTextBoxColumn
            With ColumnDatePayment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100

                ' Every amortization column is NotSortable, so rows always appear in the order of
                ' the bound table rather than being re-sorted by a header click.
                .SortMode = DataGridViewColumnSortMode.NotSortable

                ' The format applies only when the bound value is a DateTime; a string value is
                ' shown as it stands.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnPayOrder As New DataGridViewTextBoxColumn
            With ColumnPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50

                .SortMode = DataGridViewColumnSortMode.NotSortable

                ' "n0" shows whole numbers with group separators, so 1234 shows as 1,234.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnAmort As New DataGridViewTextBoxColumn
            With ColumnAmort
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100

                .SortMode = DataGridViewColumnSortMode.NotSortable

                ' "N2" shows two decimals with group separators, so 1234.5 shows as 1,234.50.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnService As New DataGridViewTextBoxColumn
            With ColumnService
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnInterest As New DataGridViewTextBoxColumn
            With ColumnInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnPrincipal As New DataGridViewTextBoxColumn
            With ColumnPrincipal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnBalance As New DataGridViewTextBoxColumn
            With ColumnBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim ColumnServiceBalance As New DataGridViewTextBoxColumn
            With ColumnServiceBalance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Bound but hidden, so its value travels with the row without being displayed.
                .Visible = False
            End With

            Dim ColumnTotalAmort As New DataGridViewTextBoxColumn
            With ColumnTotalAmort
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            Dim ColumnLoanBalance As New DataGridViewTextBoxColumn
            With ColumnLoanBalance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With


            ' The order of these Add calls, not the order of declaration, sets the display order:
            ' Pay No., Date, Principal, Interest, Service Fee, Amortization, Balance, then the
            ' three hidden columns.
            .Columns.Add(ColumnAutoID)
            .Columns.Add(ColumnPayOrder)
            .Columns.Add(ColumnDatePayment)
            .Columns.Add(ColumnPrincipal)
            .Columns.Add(ColumnInterest)
            .Columns.Add(ColumnService)
            .Columns.Add(ColumnAmort)
            .Columns.Add(ColumnBalance)
            .Columns.Add(ColumnServiceBalance)
            .Columns.Add(ColumnTotalAmort)
            .Columns.Add(ColumnLoanBalance)

        End With

        ' Co-maker grid: the descriptive columns are read-only, hidden columns carry the keys of
        ' each co-maker row, and Amount is the only column not set read-only here.
        With DataGridViewCoMaker
            Dim ColumnDocNum As New DataGridViewTextBoxColumn
            With ColumnDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100

                ' MaxInputLength only limits typing, and this column is also ReadOnly, so the
                ' limit has no effect while that holds.
                .MaxInputLength = 25

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

                .ReadOnly = True

            End With

            Dim ColumnClientCode As New DataGridViewTextBoxColumn
            With ColumnClientCode
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100

                .MaxInputLength = 25

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True

            End With

            Dim ColumnAccountName As New DataGridViewTextBoxColumn
            With ColumnAccountName
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100

                .MaxInputLength = 25

                .SortMode = DataGridViewColumnSortMode.NotSortable

                ' Fill makes the name column take whatever width the fixed-width columns leave
                ' over.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                .ReadOnly = True

            End With

            Dim ColumnGL4Name As New DataGridViewTextBoxColumn
            With ColumnGL4Name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150

                .MaxInputLength = 25

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True

            End With

            ' The five hidden id columns keep each row's keys for lookups by column name without
            ' showing them.
            Dim ColumnIDComaker As New DataGridViewTextBoxColumn
            With ColumnIDComaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"

                .Visible = False

            End With

            Dim ColumnIDLoan As New DataGridViewTextBoxColumn
            With ColumnIDLoan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"

                .Visible = False

            End With

            Dim ColumnIDAccountRegister As New DataGridViewTextBoxColumn
            With ColumnIDAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"

                .Visible = False

            End With

            Dim ColumnIDClient As New DataGridViewTextBoxColumn
            With ColumnIDClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"

                .Visible = False

            End With

            Dim ColumnIDGL4 As New DataGridViewTextBoxColumn
            With ColumnIDGL4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"

                .Visible = False

            End With

            Dim ColumnAmount As New DataGridViewTextBoxColumn
            With ColumnAmount
                ' This "amount" column shares its Name with the amortization grid's column, which
                ' causes no clash because the names only need to be unique within one grid.
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100

                .SortMode = DataGridViewColumnSortMode.NotSortable

                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Add(ColumnDocNum)
            .Columns.Add(ColumnClientCode)
            .Columns.Add(ColumnAccountName)
            .Columns.Add(ColumnGL4Name)
            .Columns.Add(ColumnIDComaker)
            .Columns.Add(ColumnIDLoan)
            .Columns.Add(ColumnIDAccountRegister)
            .Columns.Add(ColumnIDClient)
            .Columns.Add(ColumnIDGL4)
            .Columns.Add(ColumnAmount)


        End With

    End Sub

    ''' <summary>
    ''' VB runs these field initializers before the constructor body, so each dialog below exists
    ''' once per form instance and keeps its state between uses.
    ''' </summary>
    Private fSelectGL As New frmSelectGL
    Private interest_type As String = ""
    Private terms_type As String = ""
    Private days_divisor As Integer = 0

    ''' <summary>
    ''' Each table uses its own adapter, DataSet and BindingSource, so filling or binding one table
    ''' does not disturb another.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterTranDetCV As New MySqlDataAdapter
    Private myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource

    Dim myAdapterCheck As New MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    Dim myAdapterPDC As New MySqlDataAdapter
    Private myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource

    Dim myAdapterLoanSelect As New MySqlDataAdapter
    Private myDataSetLoanSelect As New DataSet
    Dim myBindingSourceLoanSelect As New BindingSource

    Dim myAdapterLoan As New MySqlDataAdapter
    ''' <summary>
    ''' The close handler reads iddoc_num from table 0, row 0 of this DataSet, so it must be filled
    ''' before an add can be cancelled.
    ''' </summary>
    Private myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource

    Dim myAdapterAmortization As New MySqlDataAdapter
    Private myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource

    Dim myAdapterComaker As New MySqlDataAdapter
    Private myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource

    Private myDataSetModePayment As New DataSet
    Private myDataSetLoanCharges As New DataSet
    Private myDataSetLoanType As New DataSet

    ''' <summary>
    ''' Filled in the load handler from the user's rights for the loan application transaction.
    ''' </summary>
    Private AddRight As Boolean = False
    Private loaded_data As Boolean = False

    Private Add_Mode As Boolean = False
    Private DocType_ID As String = ""

    Private fSelectDocumentUnused As New frmSelectDocumentUnusedLoan

    Private fSelectStartingNumber As New frmSelectStartingNumberLoan
    Private fSelectCVNumber As New frmSelectStartingNumber

    Private fSelectClient As New frmSelectClient
    Private fSelectAccountRegister As New frmSelectAccountRegister

    Private fSelectLoanAll As New frmSelectLoanAll
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    Private fPrintingLoanApplication As New frmReportLoanApplicationWithShare2

    Private myCommandTranExist As New MySqlCommand
    Dim IDTran As Integer = 0
    Dim IDBank As Integer = 0
    Dim IDBankPDC As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDCheck As Integer = 0

    Private fSelectBank As New frmSelectBankCompany
    Private fSelectBankPDC As New frmSelectBank
    Private fSelectCheckNumber As New frmSelectCheckNumber

    Private fReportClientStatement As New frmReportClientStatement2

    Private fImportAmortization As New frmImportAmortization

    Dim CV_iddoc_num As String = ""

    Dim decimal_point As Boolean = False


    ''' <summary>
    ''' These four flags start False.
    ''' </summary>
    Dim r_straight As Boolean = False
    Dim r_dim As Boolean = False
    Dim r_addon As Boolean = False
    Dim r_deducted As Boolean = False

    Private Sub BasicForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pending changes are checked before the settings are saved; e.Cancel is never set here,
        ' so the form closes even when a save below fails.
        CheckforChanges()

        'save loan variable
        If SetVariableValues("loan_variable_date_checkbox", CheckBoxVariableDates.Checked.ToString) = False Then
            ' A failed save is only reported; the remaining settings are still attempted.
            MsgBox("Saving variable save failed.")
        End If
        If SetVariableValues("loan_variable_date_1stHalf", TextBox1stHalf.Text.ToString) = False Then
            MsgBox("Saving variable save failed.")
        End If
        If SetVariableValues("loan_variable_date_2ndHalf", TextBox2ndHalf.Text.ToString) = False Then
            MsgBox("Saving variable save failed.")
        End If

    End Sub

    Private Sub BasicForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.Add and Keys.Divide are the numeric keypad's plus and slash keys.
        Select Case e.KeyCode
            Case Keys.F1
                F1Help()
            Case Keys.Add
                ' Prompts for a starting number first when none is set; AddNewRecord still runs
                ' afterwards even if the box stays empty.
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()

            Case Keys.Tab
                ' SuppressKeyPress also marks the key as handled, so Tab is swallowed and does not
                ' move focus.
                e.SuppressKeyPress = True
        End Select

        ' Modifiers must equal Control exactly, so Ctrl+Shift+S or Ctrl+Alt+S does not trigger the
        ' save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            ' Unlike the keypad plus key, Ctrl+N adds a record without first checking for a
            ' starting number.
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

        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The If blocks that follow contain no statements, so AddRight has no effect in this
        ' handler.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        If gbAdminStatus = False Then
            If AddRight = True Then

            End If
        End If

        'initialize embedded loan
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        ' Showing the other-details page once before returning to the main page makes its controls
        ' get created and laid out before code uses them.
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        DataGridViewAmortization.Dock = DockStyle.Fill

        Dim response As String = Nothing
        ' In VB a String compared with Nothing also matches an empty string, so a stored empty
        ' value is treated as missing and replaced by the default.
        response = GetVariableValues("loan_variable_date_checkbox")
        If response = Nothing Then
            ' The checkbox is only set when the default was stored; if the save fails, it keeps
            ' its designer value.
            If SetVariableValues("loan_variable_date_checkbox", "0") = False Then
                MsgBox("Saving variable save failed.")
            Else
                CheckBoxVariableDates.Checked = False
            End If

        Else
            ' CBool accepts both forms the code writes: the default "0" gives False, and the
            ' "True" or "False" saved at closing parse directly.
            CheckBoxVariableDates.Checked = CBool(response)
        End If


        response = Nothing
        response = GetVariableValues("loan_variable_date_1stHalf")
        If response = Nothing Then
            ' Defaults are 15 for the first half and 30 for the second half, written to storage
            ' before being shown.
            If SetVariableValues("loan_variable_date_1stHalf", "15") = False Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox1stHalf.Text = "15"
            End If
        Else
            ' The stored text is shown as it stands; no numeric check is made here.
            TextBox1stHalf.Text = response
        End If

        response = Nothing
        response = GetVariableValues("loan_variable_date_2ndHalf")
        If response = Nothing Then
            If SetVariableValues("loan_variable_date_2ndHalf", "30") = False Then
                MsgBox("Saving variable save failed.")
            Else
                TextBox2ndHalf.Text = "30"
            End If
        Else
            ' Whatever is in these boxes at closing becomes the stored value read here the next
            ' time the form loads.
            TextBox2ndHalf.Text = response
        End If


    End Sub
End Class
