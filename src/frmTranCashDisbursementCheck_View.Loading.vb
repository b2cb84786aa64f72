' Loads one cash-disbursement document for viewing and editing, and routes the form's keyboard
' shortcuts. When the form is shown, it resolves the document type, builds the adapters, and loads
' the list of used document numbers. RefreshData then loads the users and the transaction header.
' The header's idtran becomes IDTran, which keys the detail, check and explanation queries. Each
' data group owns an adapter, a DataSet and a BindingSource. Every fill clears its DataSet first,
' so Tables(0) is always the freshly loaded table that the controls bind to.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashDisbursementCheck_View
    Inherits System.Windows.Forms.Form

    Private myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    Private myAdapterTranDet As New MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource

    Private myAdapterCheck As New MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Private myBindingSourceCheck As New BindingSource

    Private myAdapterExp As New MySqlDataAdapter
    Private myDataSetExp As New DataSet
    Private myBindingSourceExp As New BindingSource

    Private myAdapterUsers As New MySqlDataAdapter
    Private myDataSetUsers As New DataSet
    Private myBindingSourceUsers As New BindingSource

    Private myAdapterDocNumUsed As New MySqlDataAdapter
    Private myDataSetDocNumUsed As New DataSet
    Private myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Starts empty and is set in the Shown handler. FillData_Tran converts it with CInt, so an
    ''' empty value makes that fill throw, and the error goes to its message box.
    ''' </summary>
    Dim DocType_ID As String = ""
    ''' <summary>
    ''' Holds the idtran of the loaded header row, or 0 when there is none. The child fills and
    ''' btnAddExp_Click rely on this value.
    ''' </summary>
    Dim IDTran As Integer = 0

    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectClient As New frmSelectClient
    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fPrintingCheck As New frmPrintingCustomCheck
    Dim fPrintingSetupCV As New frmPrintingSetup
    Dim fPrintingCV As New frmPrintingCV
    Dim fPrintingCustomCV As New frmPrintingCustomCV

    ''' <summary>
    ''' Set at load time from the user's rights for the cash disbursement transaction. Together with
    ''' gbAdminStatus, it decides whether an explanation may be added.
    ''' </summary>
    Dim AddRight As Boolean = False

    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvTranDet)
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvCheck)
    End Sub

#Region "Properties"
    WriteOnly Property iddoc_num_pass() As Object
        Set(ByVal value As Object)
            iddoc_num = value
        End Set
    End Property

    WriteOnly Property loan_number_pass() As Object
        Set(ByVal value As Object)
            loan_number = value
        End Set
    End Property

#End Region


#Region "Procedures"
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Call CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Divide and F6 are matched but do nothing. This keeps those keys handled without running
        ' any action.
        Select Case e.KeyCode
            Case Keys.F1
                Call F1Help()

            Case Keys.F9
                Call UpdateLoanNewRelease()

            Case Keys.Add
                ' With no starting number entered yet, StartingNumber runs before the new document
                ' is created. Ctrl+N below calls AddNewDocument directly and skips this check.
                If TextBoxStartingNumber.Text = Nothing Then
                    Call StartingNumber()
                    Call AddNewDocument()
                Else
                    Call AddNewDocument()
                End If

            Case Keys.Divide

            Case Keys.F5
                Call PostTran()

            Case Keys.F6

            Case Keys.F8
                ButtonPrintDoc.PerformClick()

            Case Keys.Tab
                If dgvTranDet.Focused = True Then
                    dgvCheck.Focus()
                ElseIf dgvCheck.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                ' SuppressKeyPress stops the normal Tab handling, so focus cycles only among the
                ' detail grid, the check grid and the explanation button.
                e.SuppressKeyPress = True

        End Select

        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            Call AddTrandetItem()

        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            Call AddNewDocument()

        End If

        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            ButtonCheckPrint.PerformClick()
        End If

        ' With Ctrl held, the key code is still F1, so the F1 case above has already called F1Help
        ' before Notes runs.
        If e.KeyCode = Keys.F1 AndAlso e.Modifiers = Keys.Control Then
            Call Notes()
        End If


    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'dgvCheck
        Dim cc_date_ca As New ModuleCalendarCell.CalendarColumn
        With cc_date_ca
            .DataPropertyName = "check_date"
            .HeaderText = "Check Date"
            .Name = "date_calendar"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With
        dgvCheck.Columns.Add(cc_date_ca)

        With dgvCheck
            ' The column lookups by name need these columns to exist on dgvCheck when Load runs.
            ' FillData_Check assigns the DataSource only later, in Shown. A missing name throws
            ' here.
            .Columns("bankname").DisplayIndex = 0
            .Columns("check_number").DisplayIndex = 1
            .Columns("check_date").DisplayIndex = 2
            .Columns("check_date").Visible = False
            .Columns("date_calendar").DisplayIndex = 3
            .Columns("check_amount").DisplayIndex = 4
            .Columns("maker").DisplayIndex = 5
            .Columns("payee").DisplayIndex = 6

        End With

        ' A transparent fore color hides the bound id text while the box still carries the value.
        TextBoxDocNumID.ForeColor = Color.Transparent
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")


    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the database work starts.
            Application.DoEvents()
            DocType_ID = Module1.GetDocTypeID("CASH DISBURSEMENT")

            ' These adapters replace the bare ones created with the fields. A new MySqlDataAdapter
            ' has no SelectCommand, so this step must come before any FillData call touches
            ' SelectCommand.Parameters.
            myAdapterTran = ModuleCommands.CreateAdapterCommands_Tran 'from ModuleCommands procedure
            myAdapterTranDet = ModuleCommands.CreateAdapterCommands_TranDet 'from ModuleCommands procedure
            myAdapterCheck = ModuleCommands.CreateAdapterCommands_Check_Out 'from ModuleCommands procedure
            myAdapterExp = ModuleCommands.CreateAdapterCommands_Explanation  'from ModuleCommands procedure

            myAdapterUsers = ModuleCommands.CreateAdapterCommands_Users  'from ModuleCommands procedure
            myAdapterDocNumUsed = ModuleCommands.CreateAdapterCommands_DocNum  'from ModuleCommands procedure

            ' The used-number list is filled before RefreshData, and its navigator moves to the
            ' last entry.
            Call FillData_DocNumUsed()
            Call RefreshData()

            'bindings

            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            Call UpdateReadOnlyStatus()

            ' Setting the text after the bindings are added shows the passed document number id
            ' instead of the id of the last used-number row.
            TextBoxDocNumID.Text = iddoc_num

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub FillData_Tran()
        Try

            myDataSetTran.Tables.Clear()
            ' Filters the header by project, document type and the passed document number id.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_TranDet(id As Integer)
        Try
            ' Clearing first makes Tables(0) the table just filled, not a leftover from an earlier
            ' load.
            myDataSetTranDet.Tables.Clear()
            ' Receives 0 from RefreshData when no header row was found.
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)

            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillData_Check(id As Integer)
        Try
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)

            dgvCheck.DataSource = myBindingSourceCheck
            BindingNavigator_Check.BindingSource = myBindingSourceCheck

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Explanation(id As Integer)
        Try
            myDataSetExp.Tables.Clear()
            myAdapterExp.SelectCommand.Parameters("@idtran").Value = id
            myAdapterExp.Fill(myDataSetExp, "explanation")
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillData_Users()
        Try
            myDataSetUsers.Tables.Clear()
            myAdapterUsers.Fill(myDataSetUsers, "Users")
            myBindingSourceUsers.DataSource = myDataSetUsers.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            ' The document type parameter is given DBNull and used is set to True. Only the
            ' project narrows this list.
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = System.DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)

            ' The transaction navigator is bound to the used-number list, not to the header
            ' source. Moving through it changes the bound TextBoxDocNumID.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed

            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region


#Region "Functions"
    Private Sub btnAddExp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddExp.Click
        Try
            ' Adding requires admin status or the add right, a loaded transaction and an unposted
            ' document. If any check fails, the click does nothing.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub

            If CheckBoxPosted.Checked = True Then Exit Sub

            ' A placeholder row is added only when the transaction has no explanation yet. Later
            ' clicks just focus the text box, so this button adds at most one row. Tables(0)
            ' exists only after FillData_Explanation has run. Otherwise, the index error is caught
            ' and shown.
            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim row As DataRow = myDataSetExp.Tables(0).NewRow()
                row("idtran") = IDTran
                row("explanation") = "<Explanation>"

                myDataSetExp.Tables(0).Rows.Add(row)

                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()
            Else
                TextBoxExplanation.Focus()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Call SaveDocument()


    End Sub

    Private Sub RefreshData()
        Try
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            lblStatus.ForeColor = Color.Green
            Application.DoEvents()

            ' Users are loaded first, then the header, and the header decides IDTran for the three
            ' child fills.
            Call FillData_Users()

            Call FillData_Tran()

            ' Reset before the lookup, so a query with no rows leaves 0 instead of the previous
            ' document's id.
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' Reads idtran from the row at the binding position. For example, a header row at
                ' position 0 with idtran 57 gives IDTran 57, and details, checks and explanation
                ' are then queried with @idtran 57. A DBNull idtran becomes an empty string, and
                ' CInt throws on it.
                IDTran = CInt(myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString)

            End If

            Call FillData_TranDet(IDTran)
            Call FillData_Check(IDTran)
            Call FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs even after an error, so the status label, cursor and focus never stay in the
            ' loading state.
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()

        End Try
    End Sub


    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        Call AddNewDocument()

    End Sub

#End Region

End Class
