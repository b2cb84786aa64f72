' Loads and edits savings withdrawal documents. A list of used document numbers for the project
' decides which transaction is shown, along with its detail lines and its explanation. On Shown
' the adapters are built, the number list is filled first, and RefreshData loads the transaction
' at the list's position; only then are the header controls bound. Moving through the number list
' changes the bound TextBoxDocNumID, whose TextChanged handler offers to save pending edits,
' reloads everything and recomputes balances. The first line's account balance, less its GL and
' individual hold-outs, caps the debits typed in the grid.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class frmTranWithdrawalHoldOut2
    Inherits Form

    Private report As New Microsoft.Reporting.WinForms.LocalReport
    Private printing_para As New PRINTING_PARAMETERS
    Dim fPrintingSetup As New frmPrintingSetupPerReport

#Region "Commands"
    ''' <summary>
    ''' Each adapter, DataSet and BindingSource triple works the same way: the adapter fills a
    ''' single table into the DataSet, and Tables(0) becomes the BindingSource's data. The adapters
    ''' created here are replaced by the CreateAdapterCommands_ functions when the form is shown.
    ''' </summary>
    Dim myAdapterClientImage As New MySqlDataAdapter
    Dim myDataSetClientImage As New DataSet
    Dim myBindingSourceClientImage As New BindingSource

    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterExp As New MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource

    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Filled on Shown from GetDocTypeID; FillData_Tran passes it through CInt, so a non-numeric
    ''' value raises an error that the Try block reports in a message box.
    ''' </summary>
    Private DocType_ID As String = ""
    Private CollectorID As Integer = 0
    ''' <summary>
    ''' Id of the transaction currently loaded, or 0 when the selected document number has none. The
    ''' explanation button uses 0 to refuse adding an explanation.
    ''' </summary>
    Private IDTran As Integer = 0
#End Region

    'forms
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Private fSelectAccountRegister As New frmSelectAccountRegister_Withdrawal
    Private fSelectClient As New frmSelectClientNoClosed
    Private fSelectGL As New frmSelectGL
    Private fSelectBank As New frmSelectBank
    Private fSelectBankBranch As New frmSelectBankBranch
    Private fSelectDocumentUnused As New frmSelectDocumentUnused
    Private fSelectStartingNumber As New frmSelectStartingNumber
    Private fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fPrintingSetupWD As New frmPrintingSetup
    Private fWDInterface As New frmWDInterface
    Private fAdminFeeInterface As New frmAdminFeeInterface
    Private fPrintingCustomWD As New frmPrintingCustomWD
    Private fPrintingWD As New frmPrintingWD
    Private fImageLargeDisplay As New frmImageLargeDisplay

    ''' <summary>
    ''' Set on Load from the user's rights for savings withdrawal transactions. Together with
    ''' gbAdminStatus it gates the explanation button, line deletion and the unsaved-changes prompt.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Refreshed by ShowFirstLineBalance each time a document loads. The two hold-out amounts are
    ''' kept so the available figure can be rebuilt from them.
    ''' </summary>
    Dim available_balance As Decimal = 0
    Dim hold_out_amount As Decimal = 0
    Dim individual_hold_out_amount As Decimal = 0

    Private fWithdrawalSetup As New frmWithdrawalSetup

    ''' <summary>
    ''' The grid exists only after InitializeComponent, so its properties are set afterwards.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Call Set_DataGridview_Properties5(dgvTranDet)
    End Sub

    ''' <summary>
    ''' Form-wide shortcuts. Plus and Ctrl+N both add a document, asking for a starting number first
    ''' when none has been chosen yet. F5 posts, F6 cancels, F12 or Ctrl+Down adds a detail line,
    ''' and Ctrl+S saves.
    ''' </summary>
    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                If TextBoxStartingNumber.Text = Nothing Then
                    Call StartingNumber()
                    Call AddNewDocument()
                Else
                    Call AddNewDocument()
                End If
            Case Keys.F1
                Call F1Help()
            Case Keys.F5
                Call PostTran()
            Case Keys.F6
                Call CancelTran()
            Case Keys.F8
                ButtonPrintDocCustom.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            ' Tab toggles focus between the detail grid and the explanation button. Suppressing
            ' the key stops the normal tab order from moving on as well.
            Case Keys.Tab
                If dgvTranDet.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                e.SuppressKeyPress = True
            Case Keys.F11
                Me.DateTimePickerDocDate.Focus()
            Case Keys.F12
                Call AddTrandetItem()
                dgvTranDet.Focus()
            Case Keys.F2
                ButtonStartingNumber.PerformClick()
            Case Keys.F7
                ButtonSetDate.PerformClick()
        End Select

        If (e.KeyCode = Keys.Down) AndAlso (e.Modifiers = Keys.Control) Then
            Call AddTrandetItem()
        End If

        If (e.KeyCode = Keys.S) AndAlso (e.Modifiers = Keys.Control) Then
            btnSave.PerformClick()
        End If

        If (e.KeyCode = Keys.N) AndAlso (e.Modifiers = Keys.Control) Then
            If TextBoxStartingNumber.Text = Nothing Then
                Call StartingNumber()
                Call AddNewDocument()
            Else
                Call AddNewDocument()
            End If
        End If

        If (e.KeyCode = Keys.V) AndAlso (e.Modifiers = Keys.Control) Then
            ToolStripButtonViewSignature.PerformClick()
        End If

    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' TextBoxDocNumID only carries the selected document number id through its binding. Its
        ' TextChanged handler is what reloads the document.
        TextBoxDocNumID.ForeColor = Color.Transparent
        AddRight = GetAddRight(gsUserID, "TRANSACTION-SAVINGS WITHDRAWAL")

    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets the form finish painting before the database work starts.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("SAVINGS WITHDRAWAL")
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()

            ' The number list must be filled before RefreshData, because FillData_Tran reads the
            ' selected iddoc_num from its current position.
            Call FillData_DocNumUsed()
            Call RefreshData()

            Me.DateTimePickerDocDate.Value = gsSystemDate

            ' From here on, every position change on myBindingSourceDocNumUsed, for example
            ' through BindingNavigator_Tran, changes this text box and so reloads the document.
            Me.TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            Me.TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            Me.TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            Me.DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            Me.CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            Me.CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            Me.TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            Me.TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")
            Me.TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")

            Call UpdateReadOnlyStatus()

            Me.ButtonStartingNumber.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the transaction for the number list's current row. When the list is empty or has no
    ''' position, idselect stays Nothing and is passed as the iddoc_num parameter. Clearing Tables
    ''' first makes Tables(0) the freshly filled "tran" table.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            Dim idselect As String
            idselect = Nothing
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    idselect = CStr(myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num"))
                End If
            End If

            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = idselect
            myAdapterTran.Fill(myDataSetTran, "tran")

            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the detail lines of transaction id and rebinds the grid and its navigator to the
    ''' same BindingSource. An id of 0 is passed on unchanged.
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

    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = System.DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)

            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The explanation can change only when the user has rights, a transaction is loaded and it is
    ''' not posted. A default "WITHDRAWAL" row is added only when none exists; it stays a pending
    ''' change in myDataSetExp until saved.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub

            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim newRow As DataRow = myDataSetExp.Tables(0).NewRow()
                newRow("idtran") = IDTran
                newRow("explanation") = "WITHDRAWAL"
                myDataSetExp.Tables(0).Rows.Add(newRow)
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
        Call SaveDocument()
    End Sub

    ''' <summary>
    ''' Full reload of users, the selected transaction, its lines and explanation. IDTran is reset
    ''' to 0 first, so with no transaction the line and explanation queries run for id 0.
    ''' </summary>
    Private Sub RefreshData()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Call FillData_Users()
            Call FillData_Tran()

            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = CInt(myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString)
            End If

            Call FillData_TranDet(IDTran)
            Call FillData_Explanation(IDTran)

            ' The header client code, name and Client_ID come from the first detail line. When
            ' there are no lines they are left as they were.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                TextBoxClientCodeHead.Text = CStr(myDataSetTranDet.Tables(0).Rows(0)("client_code"))
                TextBoxClientNameHead.Text = CStr(myDataSetTranDet.Tables(0).Rows(0)("account_name"))
                Client_ID = CInt(myDataSetTranDet.Tables(0).Rows(0)("idclient"))
                Call FillDataClientImage()
            End If
            Call ShowFirstLineBalance()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the balance and available balance of the account on the loaded document's first
    ''' line, 0.00 without one. Debit entries in the grid are checked against available_balance.
    ''' </summary>
    Private Sub ShowFirstLineBalance()
        LabelBalance.Text = "0.00"
        LabelAvailableBalance.Text = "0.00"
        ' Resetting before the early exits means a document without an account line leaves
        ' available_balance at 0. With 0, any positive debit then fails the "Exceeding Balance"
        ' check in the grid.
        available_balance = 0
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim rowFirst As DataRow = myDataSetTranDet.Tables(0).Rows(0)
        If IsDBNull(rowFirst("idaccount_register")) Then Exit Sub

        Dim balance As Double = Get_Client_Account_Balance(CStr(rowFirst("idaccount_register")))
        LabelBalance.Text = FormatNumber(balance, 2, TriState.True, TriState.True)

        ' Both hold-outs are the loaded account's: its GL's and its own (account_register).
        hold_out_amount = Get_HoldOutAmount(CStr(rowFirst("idgl4")))
        Using cmd As New MySqlCommand("SELECT holdout FROM account_register WHERE idaccount_register=@idaccount_register", myConn)
            cmd.Parameters.AddWithValue("@idaccount_register", rowFirst("idaccount_register"))
            individual_hold_out_amount = CDec(cmd.ExecuteScalar())
        End Using
        ' Available balance is the account balance minus both hold-outs, rounded to cents.
        ' For example, a balance of 10,000.00 with a hold-out of 2,000.00 and an individual
        ' hold-out of 500.00 leaves 7,500.00.
        available_balance = Math.Round(balance - (hold_out_amount + individual_hold_out_amount), 2)
        LabelAvailableBalance.Text = FormatNumber(available_balance, 2, TriState.True, TriState.True)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Call AddNewDocument()
    End Sub

    ''' <summary>
    ''' Runs whenever the selected document number changes. CheckforChanges runs before
    ''' FillData_Tran replaces myDataSetTran, so edits to the previous document can still be saved.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            Call CheckforChanges()

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Call FillData_Tran()

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = CInt(myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString)
                Call FillData_TranDet(IDTran)
                Call FillData_Explanation(IDTran)

                If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                    TextBoxClientCodeHead.Text = CStr(myDataSetTranDet.Tables(0).Rows(0)("client_code"))
                    TextBoxClientNameHead.Text = CStr(myDataSetTranDet.Tables(0).Rows(0)("account_name"))
                    Client_ID = CInt(myDataSetTranDet.Tables(0).Rows(0)("idclient"))

                    ' The client image table is refilled with id 0 and both pictures are blanked
                    ' before FillDataClientImage is called, so the previous client's images are
                    ' not left on screen.
                    myDataSetClientImage.Tables.Clear()
                    myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                    myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                    myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                    PictureBoxClient.Image = Nothing
                    PictureBoxSignature.Image = Nothing

                    Call FillDataClientImage()
                End If
            Else
                ' No transaction: nothing of the previous document or its client is kept.
                IDTran = 0
                Client_ID = 0
                TextBoxClientCodeHead.Text = ""
                TextBoxClientNameHead.Text = ""
                PictureBoxClient.Image = Nothing
                PictureBoxSignature.Image = Nothing
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            ' Balances, totals and read-only state are recomputed for every outcome, with or
            ' without a transaction.
            Call ShowFirstLineBalance()

            Call RefreshTotals()
            Call UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        Call RefreshData()
    End Sub

    ''' <summary>
    ''' Totals are recalculated after every committed cell edit.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Call RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Dim cell As DataGridViewCell
        Dim cellValue As String
        Dim idtrandet As Integer
        Dim drv As DataRowView
        Try
            cell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            If cell.IsInEditMode Then
                idtrandet = 0
                ' The row bound to the edited grid row is used, so sorting does not matter. A
                ' new line without a saved idtrandet counts as 0 and cannot take an amount.
                drv = TryCast(dgvTranDet.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If drv IsNot Nothing AndAlso Not IsDBNull(drv("idtrandet")) Then
                    idtrandet = CInt(drv("idtrandet"))
                End If

                cellValue = Trim(CStr(cell.EditedFormattedValue))

                ' The checks are independent, so one entry can raise more than one message. For
                ' example, an empty debit on an unsaved line shows both "Empty debit" and "enter
                ' account/loan first".
                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If cellValue = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                        ' Both sides are rounded to cents. With 7,500.00 available, typing
                        ' 7,500.004 rounds to 7,500.00 and is accepted, while 7,500.01 is
                        ' rejected. Credits get no balance check.
                        If cellValue <> "" AndAlso Math.Round(available_balance, 2) < Math.Round(CDbl(cellValue), 2) Then
                            MsgBox("Exceeding Balance", MsgBoxStyle.Exclamation, Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If cellValue = "" Then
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
    ''' Double-clicking an account, GL or client cell of a line calls UpdateAccountReference.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            With dgvTranDet.CurrentRow
                If .Cells("doc_num_ar").Selected Then
                    Call UpdateAccountReference()
                ElseIf .Cells("doc_num_loan").Selected Then
                ElseIf .Cells("gl4_code").Selected Then
                    Call UpdateAccountReference()
                ElseIf .Cells("gl4_name").Selected Then
                    Call UpdateAccountReference()
                ElseIf .Cells("client_code").Selected Then
                    Call UpdateAccountReference()
                ElseIf .Cells("account_name").Selected Then
                    Call UpdateAccountReference()
                End If
            End With
        End If
    End Sub

    Private Sub dgvTranDet_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvTranDet.DragDrop

    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox across cells. The numeric-only key filter is therefore
    ''' removed every time and added back only for the debit and credit columns, which avoids
    ''' stacking duplicate handlers.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With dgvTranDet
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected Or .CurrentRow.Cells("credit").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            ' Enter on a reference cell calls UpdateAccountReference. Suppressing the key keeps
            ' the grid from moving to the next row.
            Case Keys.Enter
                With dgvTranDet.CurrentRow
                    If .Cells("doc_num_ar").Selected Then
                        Call UpdateAccountReference()
                    ElseIf .Cells("doc_num_loan").Selected Then
                    ElseIf .Cells("gl4_code").Selected Then
                        Call UpdateAccountReference()
                    ElseIf .Cells("gl4_name").Selected Then
                        Call UpdateAccountReference()
                    ElseIf .Cells("client_code").Selected Then
                        Call UpdateAccountReference()
                    ElseIf .Cells("account_name").Selected Then
                        Call UpdateAccountReference()
                    End If
                End With
                e.SuppressKeyPress = True
            Case Keys.Down
                ' A new line is added on Down only when the grid holds exactly one line and it is
                ' current. For example, Count 1 and Position 0 adds a line, but Count 2 and
                ' Position 1 does not.
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 AndAlso myBindingSourceTranDet.Count = 1 Then
                    Call AddTrandetItem()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' EndEdit pushes pending control edits into the rows so HasChanges can see them. Users without
    ''' rights, and posted documents, get no prompt at all.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges() Or myDataSetTran.HasChanges() Or myDataSetTranDet.HasChanges() Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Text) = MsgBoxResult.Yes Then
                    Call SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            ' DefaultButton2 makes No the default answer.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                ' The removal is written to the database right away by the adapter's Update,
                ' without going through SaveDocument.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                Call RefreshTotals()
                MsgBox("Delete successful.", MsgBoxStyle.Information, Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
