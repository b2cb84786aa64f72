' Loads and edits journal voucher transactions for the current project, pulling a header, its
' detail lines and one explanation from MySQL through data adapters into separate DataSets that
' are bound to the form's controls. The list of used document numbers is the driver: its binding
' source feeds the navigator and TextBoxDocNumID, and each change there raises
' TextBoxDocNumID_TextChanged. That handler offers to save pending edits, then reloads the header
' by iddoc_num and the details and explanation by idtran. IDTran carries the loaded transaction id
' between these loads and the edit handlers. The Shown handler must create the adapters and fill
' the tables before any binding is added. Edits are allowed only for admins or users with the add
' right, and only while the document is not posted.
Partial Public Class frmTranJournalVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each adapter, DataSet and BindingSource triple serves one query. The adapters created here
    ''' are replaced in the Shown handler by the CreateAdapterCommands_* results before any fill
    ''' runs.
    ''' </summary>
    Dim myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource
    Dim myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource
    Dim myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource
    Dim myAdapterUsers As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource
    ''' <summary>
    ''' The list of used document numbers. FillData_Tran takes the row at this binding source's
    ''' current position to decide which transaction header to load.
    ''' </summary>
    Dim myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Set once in the Shown handler. FillData_Tran passes it through CInt, so it must hold numeric
    ''' text or the header load fails into its message box.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0

    ''' <summary>
    ''' Id of the loaded transaction, or 0 when the selected document has no header row. btnAddExp
    ''' refuses to act while it is 0, because an Integer compared with Nothing is compared with 0.
    ''' </summary>
    Dim IDTran As Integer = 0

    ''' <summary>
    ''' The picker and printing forms are created once per voucher form and reused on every lookup.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fPrintingCustomJV As New frmPrintingCustomJV
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Dim fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' Read in the Load handler. Together with gbAdminStatus it gates adding an explanation, the
    ''' unsaved-changes prompt and deleting detail lines.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Form-wide shortcuts. Keys.Add is the numeric keypad plus, not the main keyboard key.
    ''' </summary>
    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' In VB a string equals Nothing when it is empty, so a blank starting number also
                ' makes the user pick one before the new document is added.
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument() 'auto add new document
                End If
            Case Keys.F1 'Helps
                F1Help()
            Case Keys.F3 'Explanation
                Item_Explanation()
            Case Keys.F5 'Save Posted
                PostTran()
            Case Keys.F6 'Cancelled Save
                CancelTran()
            Case Keys.F8 'Print Check 
                ButtonPrintDocCustom.PerformClick()
            Case Keys.F9
                UpdateLoanNewRelease()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            ' Tab only toggles focus between the detail grid and the explanation button. The key
            ' press is suppressed so the normal tab order does not move focus a second time.
            Case Keys.Tab
                If dgvTranDet.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                e.SuppressKeyPress = True 'Optional to kill the sound
            Case Keys.F12 'additem
                AddTrandetItem()
                dgvTranDet.Focus()
            Case Keys.F2 'Starting Number
                ButtonStartingNumber.PerformClick()
            Case Keys.F7 '7- Set Date
                ButtonSetDate.PerformClick()
        End Select

        ' This runs after the Select Case and requires exactly Ctrl, so Ctrl+Shift+S does not
        ' save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            dgvTranDet.Focus()
        End If
    End Sub 'KEYBOARD SHORTCUTS

    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-JOURNAL VOUCHER")
    End Sub

    ''' <summary>
    ''' The order matters. The adapters are built before any fill, the tables are filled before the
    ''' bindings are added, and the bindings are added before the read-only state is applied.
    ''' </summary>
    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")

            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            ' A 600-second timeout applies only to the header and detail select queries. The other
            ' adapters keep their own timeouts.
            myAdapterTran.SelectCommand.CommandTimeout = 600
            myAdapterTranDet.SelectCommand.CommandTimeout = 600
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            ' This load ends on the last document number (MoveLast), so RefreshData then loads the
            ' header of the last document in the list.
            FillData_DocNumUsed()
            RefreshData()

            DateTimePickerDocDate.Value = gsSystemDate

            ' Adding this binding pushes the current iddoc_num into the text box, which can raise
            ' TextChanged and reload the document through that handler.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            CheckBoxSummary.DataBindings.Add("Checked", myBindingSourceTran, "summary")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            TextBoxDateCreated.DataBindings.Add("Text", myBindingSourceTran, "date_created")
            TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")

            UpdateReadOnlyStatus()
            ButtonStartingNumber.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads the header for the document number currently selected in the used-number list.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing
            ' iddoc_num stays Nothing when the list is empty or has no current position. The
            ' binding position is used as a row index, so the binding source must stay unsorted
            ' and unfiltered for the two to match.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    iddoc_num = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If

            ' Clearing the tables makes Fill build a fresh "tran" table, so Tables(0) always
            ' refers to the new result. Without it, Fill would merge the new rows into the
            ' previous document's rows.
            myDataSetTran.Tables.Clear()

            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")

            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the detail lines of transaction id and rebinds the grid and its navigator on every
    ''' call.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()

            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the explanation for transaction id. btnAddExp only adds a row when this table is
    ''' empty, so the form works with at most one explanation row.
    ''' </summary>
    Private Sub FillData_Explanation(ByVal id As Integer)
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

    ''' <summary>
    ''' Loads every used document number for the project. The document type parameter is DBNull and
    ''' the used flag is True.
    ''' </summary>
    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()

            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True

            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")

            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            ' The transaction navigator moves through document numbers, not through header rows.
            ' Each move therefore changes TextBoxDocNumID and reloads the whole document.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvTranDet)

    End Sub

    ''' <summary>
    ''' Creates a placeholder explanation row when none exists and makes the text box editable. The
    ''' row stays unsaved in the DataSet until a save writes it.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            ' Without a loaded transaction there is no idtran to attach the explanation to.
            If IDTran = Nothing Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            
            ' Tables(0) exists only after FillData_Explanation has run. Any other failure lands in
            ' the catch below.
            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim explanation As DataRow = myDataSetExp.Tables(0).NewRow()
                explanation("idtran") = IDTran
                explanation("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(explanation)
                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()
            Else
                TextBoxExplanation.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    ''' <summary>
    ''' Reloads users, the header of the selected document number, and then its details and
    ''' explanation.
    ''' </summary>
    Private Sub RefreshData()
        Try
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()
            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The id is read as text from the row at the binding position and converted back
                ' to Integer, so "57" becomes 57.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If
            ' Unlike the TextChanged handler, this still runs the detail and explanation queries
            ' when IDTran is 0.
            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready."
            Cursor = Cursors.Default

            ' Focusing the grid in Finally puts the user back in the detail lines even after an
            ' error.
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    ''' <summary>
    ''' Runs whenever the navigator selects a different document number.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            ' Asked first, before the fills below clear the DataSets and discard any edits to the
            ' previous document.
            CheckforChanges()
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' With no header row, the rows are cleared but the table schemas are kept. This
                ' relies on RefreshData having created these tables in the Shown handler before
                ' the binding existed.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If
            RefreshTotals()
            UpdateReadOnlyStatus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    ''' <summary>
    ''' Keeps each line one-sided. For example, a line with credit 500 where the user enters debit
    ''' 200 ends with debit 200 and credit 0.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            ' The current row is found by binding position used as a row index, which is the same
            ' assumption made in FillData_Tran.
            Dim dvr As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            Dim column As String = dgvTranDet.Columns(e.ColumnIndex).Name

            Select Case column
                Case "debit"
                    If Not dvr("debit") = 0 Then
                        dvr("credit") = 0
                    End If
                Case "credit"
                    If Not dvr("credit") = 0 Then
                        dvr("debit") = 0
                    End If
            End Select

            ' For a line linked to a check, a positive credit refreshes the check search and keeps
            ' the link. Otherwise the search is refreshed and idcheck and check_in are cleared.
            ' Totals are recomputed here only for lines without a check.
            If Not IsDBNull(dvr("idcheck")) Then
                Dim idcheck As String = Nothing
                idcheck = dvr("idcheck")
                If idcheck IsNot Nothing Then
                    Dim credit As Double = dvr("credit")
                    If credit > 0 Then ' CR Collection
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        dvr("idcheck") = DBNull.Value
                        dvr("check_in") = DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If
            dvr = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates only while a cell is being edited. Cancelling keeps the user in the cell.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim cell As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)

            If cell.IsInEditMode Then
                Dim idtrandet As Integer = 0
                ' A line not yet saved has a DBNull idtrandet, which is treated as 0. A fresh line
                ' from AddTrandetItem therefore rejects amounts until its account or loan has been
                ' picked and the line saved.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")
                End If
                Dim strvalue As String = Trim(cell.EditedFormattedValue)
                Dim column As String = dgvTranDet.Columns(e.ColumnIndex).Name
                Select Case column
                    Case "debit"
                        ' Both checks can fire, so an empty amount on an unsaved line shows two
                        ' messages.
                        If strvalue = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If strvalue = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the selected column. The code and name columns open the same
    ''' lookup.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If Not myDataSetTranDet.Tables(0).Rows.Count > 0 Then Exit Sub
        Dim dgvr As DataGridViewRow = dgvTranDet.CurrentRow
        If dgvr.Cells("doc_num_ar").Selected = True Then
            UpdateAccountReference()
        ElseIf dgvr.Cells("doc_num_loan").Selected = True Then
            UpdateLoanPreviousBalance()
        ElseIf dgvr.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf dgvr.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf dgvr.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf dgvr.Cells("account_name").Selected = True Then
            UpdateClient()
        End If
        dgvr = Nothing
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells. The handler is removed first so it does
    ''' not stack up and does not stay on non-amount columns. Removing a handler that is not
    ''' attached does nothing.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb IsNot Nothing Then
            RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
            With dgvTranDet
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the lookup for the selected column, including the check lookup, which
    ''' double-click does not offer. The key press is suppressed so the grid does not also move down
    ''' a row.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    Dim dgvr As DataGridViewRow = dgvTranDet.CurrentRow
                    If dgvr.Cells("doc_num_ar").Selected = True Then
                        UpdateAccountReference()
                    ElseIf dgvr.Cells("doc_num_loan").Selected = True Then
                        UpdateLoanPreviousBalance()
                    ElseIf dgvr.Cells("client_code").Selected = True Then
                        UpdateClient()
                    ElseIf dgvr.Cells("account_name").Selected = True Then
                        UpdateClient()
                    ElseIf dgvr.Cells("gl4_code").Selected = True Then
                        UpdateGL()
                    ElseIf dgvr.Cells("gl4_name").Selected = True Then
                        UpdateGL()
                    ElseIf dgvr.Cells("check_in").Selected = True Then
                        UpdateChecks()
                    End If
                    dgvr = Nothing
                    e.SuppressKeyPress = True
                Case Keys.Add
                    AddTrandetItem()
                    e.SuppressKeyPress = True
                ' Down on the last line appends a new one. For example, with 3 rows the last row
                ' is 2, so Down at position 2 adds a line.
                Case Keys.Down
                    Dim lastrow As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If lastrow = myBindingSourceTranDet.Position Then
                        AddTrandetItem()
                    End If
                ' Up on the last line removes that line only if it was never saved (DBNull
                ' idtrandet), which undoes an empty line added by Down. Otherwise the normal move
                ' up happens.
                Case Keys.Up
                    Dim lastrow As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If lastrow = myBindingSourceTranDet.Position Then
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                            myBindingSourceTranDet.RemoveCurrent()
                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                    End If
                Case Keys.F10
                    UpdateLoanPreviousBalance()
            End Select
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Prompts to save only when the user may edit and the document is not posted.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub
            ' EndEdit commits pending control edits into the DataRows, so HasChanges can see them.
            ' If the user answers No, the next fill's Tables.Clear discards them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current detail line and writes that deletion to the database immediately.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Dim idcheck As String = ""
                ' idcheck is read before RemoveCurrent, because a deleted row's current values can
                ' no longer be read.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                End If
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                ' Only rows in the Deleted state are sent to the database, so other pending edits
                ' stay unsaved. A line that was never saved is detached by the removal and sends
                ' nothing.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0).Select(Nothing, Nothing, DataViewRowState.Deleted))

                RefreshTotals()
                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
