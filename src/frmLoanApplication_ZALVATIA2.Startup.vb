' Partial class for the loan application form, holding its shared state and its startup, closing
' and keyboard handling. Each data area (transaction, details, checks, post-dated checks, loans,
' amortization, co-makers) gets its own adapter, dataset and binding source, and picker dialogs
' are created once with the form. The constructor builds the amortization and co-maker grid
' columns by hand, binding each to a data column through DataPropertyName. Load reads three saved
' variable-date settings, writing defaults when none exist, and FormClosing writes the current
' control values back. KeyDown maps function keys and Ctrl shortcuts onto the form's add, post,
' cancel, release, search and tab-switching routines.
Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

#Region "Initialize"

    Private fSelectGL As New frmSelectGL
    Private interest_type As String = ""
    Private terms_type As String = ""
    Private days_divisor As Integer = 0

    ''' <summary>
    ''' Each data area has its own adapter, dataset and binding source, so one area can be refilled
    ''' or rebound without disturbing the others.
    ''' </summary>
    Private myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    Private myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource

    Private myAdapterTranDetCV As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTranDetCV As New DataSet
    Private myBindingSourceTranDetCV As New BindingSource

    Private myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Private myBindingSourceCheck As New BindingSource

    Private myAdapterPDC As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetPDC As New DataSet
    Private myBindingSourcePDC As New BindingSource

    Private myAdapterLoanSelect As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoanSelect As New DataSet
    Private myBindingSourceLoanSelect As New BindingSource

    Private myAdapterLoan As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetLoan As New DataSet
    Private myBindingSourceLoan As New BindingSource

    Private myAdapterAmortization As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetAmortization As New DataSet
    Private myBindingSourceAmortization As New BindingSource

    Private myAdapterComaker As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetComaker As New DataSet
    Private myBindingSourceComaker As New BindingSource

    ''' <summary>
    ''' These three datasets have no adapter or binding source of their own, unlike the groups
    ''' above.
    ''' </summary>
    Private myDataSetModePayment As New DataSet
    Private myDataSetLoanCharges As New DataSet
    Private myDataSetLoanType As New DataSet

    ''' <summary>
    ''' Set in Load from GetAddRight for the current user and the "TRANSACTION-LOAN APPLICATION"
    ''' right; it stays False until Load runs.
    ''' </summary>
    Private AddRight As Boolean = False
    Private loaded_data As Boolean = False

    Private Add_Mode As Boolean = False
    Private DocType_ID As String = ""

    ''' <summary>
    ''' These picker forms are built together with this form rather than at each lookup, so the same
    ''' instance serves every use while the form is open.
    ''' </summary>
    Private fSelectDocumentUnused As New frmSelectDocumentUnusedLoan
    Private fSelectStartingNumber As New frmSelectStartingNumberLoan

    Private fSelectCVNumber As New frmSelectStartingNumber

    Private fSelectClient As New frmSelectClient
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectLoanAll As New frmSelectLoanAll

    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed


    Private fPrintingLoanApplication As New frmReportLoanApplicationWithShare2

    Private myCommandTranExist As New MySql.Data.MySqlClient.MySqlCommand

    ''' <summary>
    ''' Record ids start at zero, before any record is loaded or picked.
    ''' </summary>
    Private IDTran As Integer = 0
    Private IDBank As Integer = 0

    Private IDBankPDC As Integer = 0


    Private IDBankGL As Integer = 0

    Private IDCheck As Integer = 0

    Private fSelectBank As New frmSelectBankCompany
    Private fSelectBankPDC As New frmSelectBank
    Private fSelectCheckNumber As New frmSelectCheckNumber

    Private fReportClientStatement As New frmReportClientStatement2

    Private fImportAmortization As New frmImportAmortization

    Private CV_iddoc_num As String = ""
    Private decimal_point As Boolean = False
    Private r_straight As Boolean = False
    Private r_dim As Boolean = False
    Private r_addon As Boolean = False
    Private r_deducted As Boolean = False

#End Region

#Region "Button"

    ''' <summary>
    ''' The button's caption also tracks the form's mode: "Cancel" while a new loan is being added,
    ''' "Close" otherwise. Cancelling releases the document number the new record took, returns to
    ''' the loan shown before the add and re-enables the layout; otherwise the form closes and
    ''' FormClosing runs.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click



        ' The caption is reset first, so the next click closes the form.
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"

            ' Reads the document number from the first row of the loan table; if that table has no
            ' rows, Rows(0) throws.
            Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
            DocumentUnUsed(iddoc_num)


            ' Loan_ID_BeforeAdd must hold the loan shown before the add began, so RefreshLoan
            ' reloads that record instead of the discarded one.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()

        Else
            Me.Close()
        End If

    End Sub

#End Region


#Region "Form"
    ''' <summary>
    ''' Common grid settings are applied first, then the amortization and co-maker columns are added
    ''' by hand. Their DataPropertyName values must match the column names of whatever table is
    ''' later bound to each grid.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Set_DataGridview_Properties5(Me.dgvTranDet)
        Set_DataGridview_Properties5(Me.DataGridViewAmortization)
        Set_DataGridview_Properties5(Me.DataGridViewCoMaker)
        Set_DataGridview_Properties5(Me.DataGridViewPDC)


        ' The details grid fills its container, and Load does the same for the amortization grid.
        Me.dgvTranDet.Dock = System.Windows.Forms.DockStyle.Fill

        ' Add any initialization after the InitializeComponent() call.

        With Me.DataGridViewAmortization

            ' Columns are declared in one order but added in another (see the Columns.Add calls
            ' below), and that add order sets the display order.
            Dim colIdAmort As New DataGridViewTextBoxColumn
            Dim colPayOrder As New DataGridViewTextBoxColumn
            Dim colDatePayment As New DataGridViewTextBoxColumn
            Dim colAmount As New DataGridViewTextBoxColumn
            Dim colService As New DataGridViewTextBoxColumn
            Dim colInterest As New DataGridViewTextBoxColumn
            Dim colPrincipal As New DataGridViewTextBoxColumn
            Dim colBalance As New DataGridViewTextBoxColumn
            Dim colServiceBalance As New DataGridViewTextBoxColumn
            Dim colTotalAmort As New DataGridViewTextBoxColumn
            Dim colLoanBalance As New DataGridViewTextBoxColumn

            With colIdAmort
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Visible = False
            End With

            With colDatePayment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Payment dates display as month-day-year with dashes, whatever the regional date
                ' setting.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colPayOrder
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "n0" shows whole numbers with group separators, so 1234 appears as "1,234".
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With colAmount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "N2" shows two decimals with group separators, so 1500 appears as "1,500.00";
                ' the other money columns use the same format.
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

            ' Hidden columns are still bound, so their values remain in each row's data even
            ' though they are not shown.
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

            ' Visible order is Pay No., Date, Principal, Interest, Service Fee, Amortization,
            ' Balance; the id column and the last three are hidden.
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

        ' Co-maker columns show reference, code, name and account, then hidden ids linking each
        ' row to its loan, account register, client and GL account, then the amount.
        With Me.DataGridViewCoMaker

            Dim colDocNum As New DataGridViewTextBoxColumn
            Dim colClientCode As New DataGridViewTextBoxColumn
            Dim colAccountName As New DataGridViewTextBoxColumn
            Dim colGL4Name As New DataGridViewTextBoxColumn
            Dim colIdComaker As New DataGridViewTextBoxColumn
            Dim colIdLoan As New DataGridViewTextBoxColumn
            Dim colIdAccountRegister As New DataGridViewTextBoxColumn
            Dim colIdClient As New DataGridViewTextBoxColumn
            Dim colIdGL4 As New DataGridViewTextBoxColumn
            Dim colComakerAmount As New DataGridViewTextBoxColumn

            With colDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                ' MaxInputLength limits typed text only; with ReadOnly set these cells are not
                ' edited in the grid anyway.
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
                ' Only the name column uses Fill, so it takes the width left after the fixed-width
                ' columns.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With colGL4Name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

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

            With colIdGL4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            ' Amount is the only co-maker column not marked read-only here. It shares the name
            ' "amount" with the amortization grid's column, which is harmless because they belong
            ' to different grids.
            With colComakerAmount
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
            .Columns.Add(colGL4Name)
            .Columns.Add(colIdComaker)
            .Columns.Add(colIdLoan)
            .Columns.Add(colIdAccountRegister)
            .Columns.Add(colIdClient)
            .Columns.Add(colIdGL4)
            .Columns.Add(colComakerAmount)

        End With

    End Sub

    ''' <summary>
    ''' CheckforChanges runs before the settings are saved. The three variable-date settings are
    ''' then written one by one, and each failure shows its own message. The handler never sets
    ''' e.Cancel, so the form closes even if saving fails.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        CheckforChanges()

        ' Checked.ToString writes "True" or "False", while Load's first-run default is "0"; Load's
        ' string-to-Boolean conversion accepts both, with "0" giving False.
        If SetVariableValues("loan_variable_date_checkbox", CheckBoxVariableDates.Checked.ToString) <> True Then
            MsgBox("Saving variable save failed.")
        End If

        If SetVariableValues("loan_variable_date_1stHalf", TextBox1stHalf.Text.ToString) <> True Then
            MsgBox("Saving variable save failed.")
        End If

        If SetVariableValues("loan_variable_date_2ndHalf", TextBox2ndHalf.Text.ToString) <> True Then
            MsgBox("Saving variable save failed.")
        End If

    End Sub

    ''' <summary>
    ''' Function keys are handled in the Select Case and Ctrl shortcuts in the separate checks after
    ''' it, so both parts are evaluated for each key press.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F1
                F1Help()


            ' Keys.Add is the numeric keypad plus. If no starting number has been chosen yet, the
            ' starting-number button is clicked before AddNewRecord runs. Ctrl+N below calls
            ' AddNewRecord without this check.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then
                    Me.ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()

            Case Keys.F5
                PostTran()

            Case Keys.F6
                CancelTran()

            Case Keys.Tab

                ' Tab is marked as suppressed, so its KeyPress does not reach the focused control.
                e.SuppressKeyPress = True

        End Select


        'shortcut
        If e.KeyCode = Keys.S AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            ' Modifiers must equal Control exactly, so Ctrl+S matches but Ctrl+Shift+S does not;
            ' the same holds for each shortcut below.
            Me.ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.M AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            Me.TabControlLoanApplication.SelectedTab = Me.TabPageAmortization
        End If

        If e.KeyCode = Keys.K AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            Me.TabControlLoanApplication.SelectedTab = Me.TabPageCoMaker
        End If

        If e.KeyCode = Keys.L AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            Me.TabControlLoanApplication.SelectedTab = Me.TabPageLoanApplication
        End If

        If e.KeyCode = Keys.R AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            ' Ctrl+R calls ReleaseLoan directly, with no tab change or confirmation in this
            ' handler.
            ReleaseLoan()
        End If

        ' Keys.Divide is the numeric keypad slash, which triggers the search button.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Load runs the rights check, prepares the tabs and amortization grid, then restores three
    ''' saved settings. Each setting follows the same pattern: read it, and if no value comes back,
    ''' save a default and show it on the control.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")


        ' Selecting the Other Details page once before settling on the Loan Application page makes
        ' that page display, so its controls are created before anything uses them.
        Me.TabControlLoanApplication.SelectedTab = Me.TabPageOtherDetails
        Me.TabControlLoanApplication.SelectedTab = Me.TabPageLoanApplication

        Me.DataGridViewAmortization.Dock = DockStyle.Fill

        Dim get_value As String = Nothing
        get_value = GetVariableValues("loan_variable_date_checkbox")
        ' Comparing a String to Nothing in Visual Basic is also true for an empty string, so a
        ' stored empty value counts as missing and is replaced by the default.
        If get_value = Nothing Then
            If SetVariableValues("loan_variable_date_checkbox", "0") <> True Then
                MsgBox("Saving variable save failed.")
            Else
                ' The control is set to the default only when the save succeeded; on failure it
                ' keeps its designer value.
                Me.CheckBoxVariableDates.Checked = False

            End If
        Else
            ' The stored string is converted to Boolean implicitly: "True" or "1" checks the box,
            ' "False" or "0" clears it, and any other text throws InvalidCastException.
            Me.CheckBoxVariableDates.Checked = get_value
        End If

        get_value = Nothing
        get_value = GetVariableValues("loan_variable_date_1stHalf")
        If get_value = Nothing Then
            ' Defaults are "15" for the first half and "30" for the second half, saved as text and
            ' shown in the text boxes unchanged.
            If SetVariableValues("loan_variable_date_1stHalf", "15") <> True Then
                MsgBox("Saving variable save failed.")
            Else
                Me.TextBox1stHalf.Text = "15"

            End If
        Else
            Me.TextBox1stHalf.Text = get_value
        End If

        get_value = Nothing
        get_value = GetVariableValues("loan_variable_date_2ndHalf")
        If get_value = Nothing Then
            If SetVariableValues("loan_variable_date_2ndHalf", "30") <> True Then
                MsgBox("Saving variable save failed.")
            Else
                Me.TextBox2ndHalf.Text = "30"

            End If
        Else
            Me.TextBox2ndHalf.Text = get_value
        End If

    End Sub

#End Region

End Class
