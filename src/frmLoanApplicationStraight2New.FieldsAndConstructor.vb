' Holds the state of a loan application form and wires up its window events. Each data source gets
' its own adapter, DataSet and BindingSource, and the lookup and printing forms are created along
' with this form. The constructor prepares the grids and builds the amortization and co-maker
' columns in code; each column is bound through DataPropertyName, so rows from a bound source fill
' the columns by name. The Close button doubles as a cancel-add control: while its caption reads
' "Cancel" it returns the document number, restores the previous loan and reloads. Every
' activation after the first calls RefreshLoan, closing stores three variable-date settings, and a
' key handler maps shortcuts to actions, tabs and buttons.
Imports MySql.Data.MySqlClient
Imports System


Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form

    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0

    ''' <summary>
    ''' Each source has its own adapter, DataSet and BindingSource, so filling one DataSet never
    ''' replaces the rows bound through another.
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
    ''' These three are bare DataSets, with no adapter or binding source of their own.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet


    Dim AddRight As Boolean = False
    Dim AddRight_CV As Boolean = False
    Dim loaded_data As Boolean = False

    Dim Add_Mode As Boolean = False
    Dim DocType_ID As String = ""

    ''' <summary>
    ''' One instance of each lookup, report and import form is created when this form is constructed
    ''' and is held in a field for as long as this form lives.
    ''' </summary>
    Dim fSelectDocumentUnused As New frmSelectDocumentUnusedLoan
    Dim fSelectStartingNumber As New frmSelectStartingNumberLoan
    Dim fSelectCVNumber As New frmSelectStartingNumber
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease

    Dim fPrintingLoanApplication As New frmReportLoanApplicationWithShare2
    Dim fPrintingPromissoryNote As New frmPrintingPromissoryNote

    Dim myCommandTranExist As New MySqlCommand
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
    Dim r_straight As Boolean = False
    Dim r_dim As Boolean = False
    Dim r_addon As Boolean = False
    Dim r_deducted As Boolean = False
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""
    ''' <summary>
    ''' Starts True so the first Activated event is skipped; every later activation reloads the
    ''' loan.
    ''' </summary>
    Dim first_load As Boolean = True

    ''' <summary>
    ''' Declared without a type, so both the property and its value are Object; whatever the caller
    ''' passes goes straight into Client_ID with no check.
    ''' </summary>
    Public WriteOnly Property Client_ID_pass()
        Set(ByVal value)
            Client_ID = value
        End Set
    End Property
    ''' <summary>
    ''' Like Client_ID_pass, this is untyped and assigns the value to Loan_ID unchecked.
    ''' </summary>
    Public WriteOnly Property Loan_ID_pass()
        Set(ByVal value)
            Loan_ID = value
        End Set
    End Property

    ''' <summary>
    ''' The button caption serves as the mode flag: "Cancel" means an add is in progress, and any
    ''' other caption simply closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            btnClose.Text = "Close"
            ' Reads row 0 of the loan DataSet's first table, so at least one loaded row is
            ' required here, or the indexer throws.
            Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")
            DocumentUnUsed(iddoc_num)
            ' Loan_ID is put back to its pre-add value before RefreshLoan runs, so the reload and
            ' TableLayout_Enable work with the loan that was shown before the add began.
            Loan_ID = Loan_ID_BeforeAdd
            RefreshLoan()
            TableLayout_Enable()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Skips only the first activation. After that, each return to this window from another one
    ''' calls RefreshLoan, so edits made elsewhere show up when the form regains focus.
    ''' </summary>
    Private Sub frmLoanApplicationStraight2New_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If first_load Then
            first_load = False
        Else
            RefreshLoan()
        End If
    End Sub

    ''' <summary>
    ''' CheckforChanges runs before the settings are written. The three saves are independent, so a
    ''' failure in one does not stop the others and can show up to three messages. e.Cancel is never
    ''' set, so the form closes either way.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()

        'save variable
        If Not SetVariableValues("loan_variable_date_checkbox", CheckBoxVariableDates.Checked.ToString) Then
            MsgBox("Saving variable save failed.")
        End If

        If Not SetVariableValues("loan_variable_date_1stHalf", TextBox1stHalf.Text.ToString) Then
            MsgBox("Saving variable save failed.")
        End If

        If Not SetVariableValues("loan_variable_date_2ndHalf", TextBox2ndHalf.Text.ToString) Then
            MsgBox("Saving variable save failed.")
        End If

    End Sub

    ''' <summary>
    ''' Keys.Add and Keys.Divide are the numeric keypad plus and slash keys, not the characters
    ''' typed elsewhere on the keyboard.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 : F1Help()
            Case Keys.Add
                ' When no starting number has been chosen, the picker button is clicked first.
                ' AddNewRecord still runs afterwards, even if the picker leaves the box empty.
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If

                AddNewRecord()

            Case Keys.F5 : PostTran()
            Case Keys.F6 : CancelTran()
            ' Suppressing Tab here stops the key press from reaching the focused control.
            Case Keys.Tab : e.SuppressKeyPress = True
        End Select

        ' Modifiers must equal Control exactly, so Ctrl+Shift+S or Ctrl+Alt+S does not match.
        ' These letter keys are not handled in the Select above, so the two blocks never overlap.
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        ' Unlike keypad plus, Ctrl+N calls AddNewRecord without first checking
        ' TextBoxStartingNumber.
        If e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        ' Ctrl+M, Ctrl+K and Ctrl+L switch to the amortization, co-maker and application tabs.
        If e.KeyCode = Keys.M And e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If

        If e.KeyCode = Keys.K And e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If

        If e.KeyCode = Keys.L And e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If

        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The status text is set and DoEvents is called before InitializeComponent, so pending paint
    ''' messages are processed and the label shows "Initializing..." during the slower designer
    ''' setup.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        MDIParent1.StatusInitial.Text = "Initializing..." : Application.DoEvents()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Set_DataGridview_Properties5(dgvTranDet)
        ' Shared grid settings are applied to all four grids before any columns are added in code
        ' below.
        Set_DataGridview_Properties5(DataGridViewAmortization)
        Set_DataGridview_Properties5(DataGridViewCoMaker)
        Set_DataGridview_Properties5(DataGridViewPDC)

        dgvTranDet.Dock = DockStyle.Fill

        ' Each column's DataPropertyName must match a column in the bound source, or that column
        ' stays empty. Name is set to the same text so the code can look cells up by field name.
        With DataGridViewAmortization
            Dim id = New DataGridViewTextBoxColumn()
            Dim date_payment = New DataGridViewTextBoxColumn()
            Dim pay_order = New DataGridViewTextBoxColumn()

            Dim interest = New DataGridViewTextBoxColumn()
            Dim principal = New DataGridViewTextBoxColumn()
            Dim amount = New DataGridViewTextBoxColumn()
            Dim service_fee = New DataGridViewTextBoxColumn()
            Dim balance = New DataGridViewTextBoxColumn()
            Dim service_fee_balance = New DataGridViewTextBoxColumn()
            Dim total_amort = New DataGridViewTextBoxColumn()
            Dim loan_balance = New DataGridViewTextBoxColumn()
            With id
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"

                ' idamort is bound but hidden, so each row keeps its key without showing it.
                .Visible = False

            End With
            With date_payment
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The date format applies only when the cell holds a DateTime; a value that
                ' arrives as text is shown unchanged.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With pay_order
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' n0 shows whole numbers with no decimals, so a pay order of 12 displays as "12".
                ' The N2 columns below show two decimals with group separators, for example 1234.5
                ' as "1,234.50" in a culture that uses comma grouping.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With amount
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With service_fee
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With interest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With principal
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With service_fee_balance
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' service_balance, total_amort and loan_balance stay bound but hidden, so their
                ' values are still in each row without being shown.
                .Visible = False
            End With

            With total_amort
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            With loan_balance
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            ' The order of Add calls, not the order of declaration, sets the on-screen order: id,
            ' pay number, date, principal, interest, service fee, amortization, balance, then the
            ' hidden columns.
            .Columns.Add(id)
            .Columns.Add(pay_order)
            .Columns.Add(date_payment)

            .Columns.Add(principal)
            .Columns.Add(interest)
            .Columns.Add(service_fee)

            .Columns.Add(amount)
            .Columns.Add(balance)
            .Columns.Add(service_fee_balance)
            .Columns.Add(total_amort)
            .Columns.Add(loan_balance)

        End With

        ' In this block, every column except amount is marked ReadOnly. The id columns are bound
        ' but hidden, so each row still carries its keys.
        With DataGridViewCoMaker
            Dim doc_num = New DataGridViewTextBoxColumn()
            Dim Code = New DataGridViewTextBoxColumn()
            Dim name = New DataGridViewTextBoxColumn()
            Dim gl4_name = New DataGridViewTextBoxColumn()
            Dim idcomaker = New DataGridViewTextBoxColumn()
            Dim idloan = New DataGridViewTextBoxColumn()
            Dim idaccount_register = New DataGridViewTextBoxColumn()
            Dim idclient = New DataGridViewTextBoxColumn()
            Dim idgl4 = New DataGridViewTextBoxColumn()
            Dim amount = New DataGridViewTextBoxColumn()

            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                ' MaxInputLength limits only what a user types into a cell; bound values longer
                ' than 25 characters still display in full.
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With Code
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With name
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Fill gives the name column whatever width the fixed-width columns leave, so the
                ' Width of 100 does not fix its size.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With gl4_name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With idcomaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With

            With idloan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With

            With idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            With idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            With amount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' As with the amortization grid, the order of these Add calls sets the column order.
            ' The hidden id columns sit between the account and amount columns.
            .Columns.Add(doc_num)
            .Columns.Add(Code)
            .Columns.Add(name)
            .Columns.Add(gl4_name)
            .Columns.Add(idcomaker)
            .Columns.Add(idloan)
            .Columns.Add(idaccount_register)
            .Columns.Add(idclient)
            .Columns.Add(idgl4)
            .Columns.Add(amount)
        End With
    End Sub

End Class
