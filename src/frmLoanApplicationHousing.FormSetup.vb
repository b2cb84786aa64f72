' Sets up the housing loan application form and its keyboard and close behaviour. The constructor
' styles four grids through shared helpers and builds the amortization and co-maker columns by
' hand, binding each column to a same-named dataset field. Load reads the user's add right and
' settles the starting tab, the key handler routes shortcuts to add, post, cancel, save, release
' and search, and closing runs CheckforChanges before saving two housing loan IDs to user
' settings. The fields hold adapter, DataSet and BindingSource triples and lookup dialogs that the
' rest of the partial class shares for the form's lifetime.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.ComponentModel


Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These start as empty strings and zero, so any code that reads them before they are assigned
    ''' gets those defaults.
    ''' </summary>
    Private interest_type As String = ""
    Private terms_type As String = ""
    Private days_divisor As Integer = 0

    ''' <summary>
    ''' Each grid's data has its own adapter, DataSet and BindingSource, all created with the form.
    ''' A class-level Dim is private just like Private, so the mixed keywords do not change access.
    ''' </summary>
    Private myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource
    Private myAdapterTranDet As New MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource
    Private myAdapterTranDetCV As New MySqlDataAdapter
    Private myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource

    Private myAdapterCheck As New MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    Private myAdapterPDC As New MySqlDataAdapter
    Private myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource


    Dim myAdapterLoanSelect As New MySqlDataAdapter
    Private myDataSetLoanSelect As New DataSet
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
    ''' These three DataSets have no adapter or BindingSource of their own here, so whatever fills
    ''' them must supply its own.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet

    Dim myDataSetLoanCharges As New DataSet

    Dim myDataSetLoanType As New DataSet

    ''' <summary>
    ''' Stays False until BasicForm_Load sets it from GetAddRight for the current user.
    ''' </summary>
    Private AddRight As Boolean = False

    Private loaded_data As Boolean = False
    Private Add_Mode As Boolean = False
    Private DocType_ID As String = ""

    ''' <summary>
    ''' Every lookup and report dialog is constructed once with this form and kept in a field, so
    ''' each is reused instead of rebuilt on each open.
    ''' </summary>
    Private fSelectDocumentUnused As New frmSelectDocumentUnused
    Private fSelectStartingNumber As New frmSelectStartingNumber
    Private fSelectClient As New frmSelectClient
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectLoanAll As New frmSelectLoan_Housing
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    Private fPrintingLoanApplication As New frmPrintingLoanApplication
    Private myCommandTranExist As New MySqlCommand

    ''' <summary>
    ''' These IDs start at zero until a record, bank or check is chosen elsewhere in the form.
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

    ''' <summary>
    ''' These flags all start False.
    ''' </summary>
    Private decimal_point As Boolean = False

    Private r_straight As Boolean = False
    Private r_dim As Boolean = False
    Private r_addon As Boolean = False
    Private r_deducted As Boolean = False

    ''' <summary>
    ''' Written to My.Settings in BasicForm_FormClosing. If they are never assigned, closing saves
    ''' empty strings over the stored values.
    ''' </summary>
    Private Housing_Loan_Code_ID As String = ""
    Private Housing_Loan_Insurance_ID As String = ""
    Private fSelectGL_All As New frmSelectGL_All

    ''' <summary>
    ''' The same button serves as Cancel while a new record is being added and as Close otherwise,
    ''' and its Text is the only flag checked. Cancelling resets the text, releases the reserved
    ''' document number, restores the previous Loan_ID, reloads and re-enables the layout.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"


            ' Rows(0) requires myDataSetLoan to hold a first table with at least one row. The
            ' number is taken from the currently loaded row before Loan_ID is restored and
            ' RefreshLoan runs.
            Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")
            DocumentUnUsed(iddoc_num)


            ' Loan_ID_BeforeAdd holds the record that was shown before adding started, so the form
            ' returns to it rather than to an empty state.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must come first because the grids referenced below do not exist until it
    ''' runs.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The amortization grid alone goes through Set_DataGridview_Properties3. The other three
        ' share Set_DataGridview_Properties with their own numeric argument.
        Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)

        Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)


        dgvTranDet.Dock = DockStyle.Fill

        ' Columns are built by hand so each DataPropertyName binds to the same-named field of the
        ' amortization data. Hidden columns stay bound, so their values remain on the row.
        With DataGridViewAmortization

            Dim DataGridViewTextBoxColumn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn2 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn3 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn4 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn5 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn6 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn7 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn8 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn9 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn10 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn11 As New System.Windows.Forms.DataGridViewTextBoxColumn

            With DataGridViewTextBoxColumn1
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Visible = False
            End With

            With DataGridViewTextBoxColumn2
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Dates show as two-digit month, two-digit day and four-digit year, separated by
                ' hyphens.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn3
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "n0" shows whole numbers with group separators and no decimals, so a value of
                ' 1234 appears as 1,234.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            With DataGridViewTextBoxColumn4
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' "N2" always shows two decimals, so 1234.5 appears as 1,234.50. The other money
                ' columns use the same format.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn5
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn6
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn7
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn8
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn9
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' This column and the next two are hidden but still bound, so their values remain
                ' available on each row.
                .Visible = False
            End With


            With DataGridViewTextBoxColumn10
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            With DataGridViewTextBoxColumn11
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With


            ' Display order follows the order of Add, not declaration order. The visible sequence
            ' is Pay No., Date, Principal, Interest, Service Fee, Amortization, Balance, with the
            ' three hidden columns last.
            .Columns.Add(DataGridViewTextBoxColumn1)
            .Columns.Add(DataGridViewTextBoxColumn3)
            .Columns.Add(DataGridViewTextBoxColumn2)
            .Columns.Add(DataGridViewTextBoxColumn7)
            .Columns.Add(DataGridViewTextBoxColumn6)
            .Columns.Add(DataGridViewTextBoxColumn5)
            .Columns.Add(DataGridViewTextBoxColumn4)
            .Columns.Add(DataGridViewTextBoxColumn8)
            .Columns.Add(DataGridViewTextBoxColumn9)
            .Columns.Add(DataGridViewTextBoxColumn10)
            .Columns.Add(DataGridViewTextBoxColumn11)

        End With

        ' The co-maker grid shows reference, code, name, account and amount. The five hidden
        ' columns carry the key IDs for each co-maker row.
        With DataGridViewCoMaker

            Dim DataGridViewTextBoxColumn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn2 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn3 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn4 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn5 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn6 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn7 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn8 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn9 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn10 As New System.Windows.Forms.DataGridViewTextBoxColumn


            With DataGridViewTextBoxColumn1
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                ' Reference, Code, Name and Account are read-only here. Amount is not marked
                ' read-only in this block.
                .ReadOnly = True
            End With

            With DataGridViewTextBoxColumn2
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With DataGridViewTextBoxColumn3
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Name is the only Fill column, so it absorbs the width left over after the
                ' fixed-width columns.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With DataGridViewTextBoxColumn4
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With DataGridViewTextBoxColumn5
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With

            With DataGridViewTextBoxColumn6
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With

            With DataGridViewTextBoxColumn7
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            With DataGridViewTextBoxColumn8
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With DataGridViewTextBoxColumn9
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            With DataGridViewTextBoxColumn10
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            ' These are added in declaration order, so the visible order is Reference, Code, Name,
            ' Account, Amount.
            .Columns.Add(DataGridViewTextBoxColumn1)
            .Columns.Add(DataGridViewTextBoxColumn2)
            .Columns.Add(DataGridViewTextBoxColumn3)
            .Columns.Add(DataGridViewTextBoxColumn4)
            .Columns.Add(DataGridViewTextBoxColumn5)
            .Columns.Add(DataGridViewTextBoxColumn6)
            .Columns.Add(DataGridViewTextBoxColumn7)
            .Columns.Add(DataGridViewTextBoxColumn8)
            .Columns.Add(DataGridViewTextBoxColumn9)
            .Columns.Add(DataGridViewTextBoxColumn10)
        End With
    End Sub


    ''' <summary>
    ''' CheckforChanges runs before anything is saved. The settings save that follows does not look
    ''' at e.Cancel, so it runs on every closing attempt, even one that is later cancelled.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CheckforChanges()

        With My.Settings
            .Housing_Loan_Code = Housing_Loan_Code_ID
            .Housing_Loan_Insurance = Housing_Loan_Insurance_ID
            .Save()
        End With


    End Sub

    ''' <summary>
    ''' Keys typed into child controls reach this form-level handler only when the form's KeyPreview
    ''' is enabled.
    ''' </summary>
    Private Sub BasicForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case (e.KeyCode)
            ' Keys.Add is the numeric keypad plus. If no starting number has been chosen yet, its
            ' picker is opened first, and AddNewRecord runs either way.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then ButtonStartingNumber.PerformClick()
                AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            ' Marking Tab as suppressed stops any KeyPress event from following this key.
            Case Keys.Tab
                e.SuppressKeyPress = True
        End Select

        'Control
        If (e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control) Then
            ButtonSave.PerformClick()
        End If

        If (e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control) Then
            ' Unlike keypad plus, Ctrl+N adds a record without first checking for a starting
            ' number.
            AddNewRecord()
        End If

        If (e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control) Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If

        If (e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control) Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If

        If (e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control) Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If

        If (e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control) Then
            ReleaseLoan()
        End If

        ' Keys.Divide is the numeric keypad slash, not the main-keyboard slash.
        If (e.KeyCode = Keys.Divide) Then
            ButtonSearch.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The right is looked up by the user ID in gsUserID and the fixed function name given
        ' here.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        If gbAdminStatus = False Then
            If AddRight = False Then
            Else
            End If
        End If

        ' Selecting the other-details tab briefly makes its page show once before the view returns
        ' to the loan application tab.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        ' The amortization grid is docked here at load, while dgvTranDet is docked in the
        ' constructor.
        DataGridViewAmortization.Dock = DockStyle.Fill
    End Sub

End Class
