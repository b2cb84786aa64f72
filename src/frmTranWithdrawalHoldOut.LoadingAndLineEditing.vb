' Loads savings withdrawal documents from MySQL and lets the user move between used document
' numbers, edit a document's detail lines and explanation, and delete lines or whole documents.
' The Shown handler builds the adapters, loads the used document-number list and positions it on
' its last row. TextBoxDocNumID is bound to that list, so each navigator move raises its
' TextChanged handler, which refills the header, lines, explanation, client heading, images and
' balance. IDTran ties the header to its lines and explanation. available_balance, computed by
' ShowFirstLineBalance, is what the grid's debit validation checks against. Edits are blocked
' unless the user is admin or AddRight is set, and the document is not posted.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmTranWithdrawalHoldOut
    Inherits System.Windows.Forms.Form

    Dim report As New LocalReport

    Private fPrintingSetup As New Global.PririBex.frmPrintingSetupPerReport

    ''' <summary>
    ''' The adapters declared here have no configured commands until the Shown handler replaces them
    ''' with the ones built by ModuleCommands, so no fill method may run before that handler.
    ''' </summary>
    Dim myAdapterClientImage As New MySqlDataAdapter
    Dim myDataSetClientImage As New DataSet
    Dim myBindingSourceClientImage As New BindingSource

    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As DataSet = New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As DataSet = New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterExp As New MySqlDataAdapter
    Dim myDataSetExp As DataSet = New DataSet
    Dim myBindingSourceExp As New BindingSource

    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myDataSetUsers As DataSet = New DataSet
    Dim myBindingSourceUsers As New BindingSource

    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As DataSet = New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Looked up by name in the Shown handler and kept as text; FillData_Tran converts it with
    ''' CInt, so a non-numeric value raises an error that its Catch displays.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' Id of the loaded header row, or 0 when none is loaded; it keys the detail and explanation
    ''' fills and blocks btnAddExp_Click while 0.
    ''' </summary>
    Dim IDTran As Integer = 0

    ''' <summary>
    ''' The selection and printing dialogs are created once with this form and reused on each
    ''' opening, so they keep their state between uses.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New Global.PririBex.frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New Global.PririBex.frmSelectAccountRegister_Withdrawal
    Dim fSelectClient As New Global.PririBex.frmSelectClientNoClosed
    Dim fSelectGL As New Global.PririBex.frmSelectGL
    Dim fSelectBank As New Global.PririBex.frmSelectBank
    Dim fSelectBankBranch As New Global.PririBex.frmSelectBankBranch
    Dim fSelectDocumentUnused As New Global.PririBex.frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fPrintingSetupWD As New Global.PririBex.frmPrintingSetup
    Dim fWDInterface As New Global.PririBex.frmWDInterface
    Dim fPrintingCustomWD As New Global.PririBex.frmPrintingCustomWD
    Dim fPrintingWD As New Global.PririBex.frmPrintingWD
    Dim fImageLargeDisplay As New frmImageLargeDisplay

    ''' <summary>
    ''' Public so the opening code can grant editing; when both this and gbAdminStatus are False,
    ''' the add-explanation, delete and unsaved-change handlers return without acting.
    ''' </summary>
    Public AddRight As Boolean = False

    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Set only by ShowFirstLineBalance and read by dgvTranDet_CellValidating for debit entries; it
    ''' is reset to 0 when there is no linked first line, so any positive debit is then refused.
    ''' </summary>
    Dim available_balance As Decimal = 0.0
    Dim hold_out_amount As Decimal = 0.0
    ''' <summary>
    ''' The hold-out stored on the account_register row itself, held apart from the GL-level
    ''' hold_out_amount.
    ''' </summary>
    Dim individual_hold_out_amount As Decimal = 0.0

    Dim fWithdrawalSetup As New frmWithdrawalSetup

    ''' <summary>
    ''' The grid's display properties are applied once, right after the designer controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvTranDet)
    End Sub

#Region "INITIALIZATION"
    ''' <summary>
    ''' The order matters here: adapters first, then the used document-number list, then
    ''' RefreshData, because FillData_Tran reads the current position of that list to choose which
    ''' header to load.
    ''' </summary>
    Private Sub frmTranCashCollection_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the queries block the UI thread.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("SAVINGS WITHDRAWAL")
            myAdapterTran = Global.PririBex.ModuleCommands.CreateAdapterCommands_Tran
            myAdapterTranDet = Global.PririBex.ModuleCommands.CreateAdapterCommands_TranDet
            myAdapterExp = Global.PririBex.ModuleCommands.CreateAdapterCommands_Explanation
            myAdapterUsers = Global.PririBex.ModuleCommands.CreateAdapterCommands_Users
            myAdapterDocNumUsed = Global.PririBex.ModuleCommands.CreateAdapterCommands_DocNum
            myAdapterClientImage = Global.PririBex.ModuleCommands.CreateAdapterCommands_ClientImage
            FillData_DocNumUsed()

            RefreshData()
            ' The system date is set before the binding below is added, so a loaded header's
            ' doc_date replaces it, while with no header the system date stays.
            DateTimePickerDocDate.Value = gsSystemDate

            'DOCUMENT
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")

            'EXPLANATION
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")

            UpdateReadOnlyStatus()
            ButtonStartingNumber.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region


#Region "FILL DATA"
    ''' <summary>
    ''' Loads the header for the current document-number row, filtered by project and document type;
    ''' with an empty list or no position, iddoc_num stays Nothing and that is what the query
    ''' receives.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 AndAlso myBindingSourceDocNumUsed.Position >= 0 Then
                iddoc_num = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
            End If

            ' Whole tables are dropped rather than their rows, so Fill creates a fresh "tran"
            ' table and Tables(0) always refers to the latest result.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            ' The binding source is pointed at the new table, so the header controls bound to
            ' myBindingSourceTran show its current row.
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of header id; callers pass 0 when no header is loaded. The grid and line
    ''' navigator are pointed at the binding source again on each call.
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
    ''' Loads the explanation rows of header id; btnAddExp_Click adds a default row only when this
    ''' returns none.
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

    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            ' The header navigator moves through this document-number list, not through the tran
            ' table, so navigating changes TextBoxDocNumID and triggers a reload.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' Starting on the last row makes the last number in the query's order the current
            ' document.
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Adds an explanation row only when the user has rights, a header is loaded and the document
    ''' is not posted. The new row stays unsaved until SaveDocument, and CheckforChanges will see it
    ''' through HasChanges.
    ''' </summary>
    Private Sub btnAddExp_Click(sender As System.Object, e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim dr As DataRow
                dr = myDataSetExp.Tables(0).NewRow
                dr("idtran") = IDTran
                ' New explanations start with the default text "WITHDRAWAL", which the user can
                ' then overwrite because the box is made editable.
                dr("explanation") = "WITHDRAWAL"
                myDataSetExp.Tables(0).Rows.Add(dr)

                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()
            Else
                TextBoxExplanation.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "REFRESH DATA"
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    ''' <summary>
    ''' Reloads users and the header, then keys the lines and explanation on the header's id, then
    ''' fills the client heading from the first line and recomputes the balance. IDTran is set to 0
    ''' first so an empty header result loads lines and explanation for id 0.
    ''' </summary>
    Private Sub RefreshData()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()
            FillData_Tran()

            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The id goes through its string form and is converted implicitly into the Integer
                ' field.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If
            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

            'get balance and hold out amount
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                ' The client heading and Client_ID come from the first line only;
                ' FillDataClientImage runs after Client_ID is set.
                TextBoxClientCodeHead.Text = myDataSetTranDet.Tables(0).Rows(0)("client_code")
                TextBoxClientNameHead.Text = myDataSetTranDet.Tables(0).Rows(0)("account_name")
                Client_ID = myDataSetTranDet.Tables(0).Rows(0)("idclient")

                FillDataClientImage()
            End If
            ' Runs even when there are no lines, so the labels and available_balance are reset for
            ' an empty document.
            ShowFirstLineBalance()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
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
        available_balance = 0
        ' Both labels and available_balance are already reset at this point, so a value from the
        ' previously shown document never survives an early exit.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim rowFirst As DataRow = myDataSetTranDet.Tables(0).Rows(0)
        ' A first line not yet linked to an account register has no balance to show.
        If IsDBNull(rowFirst("idaccount_register")) Then Exit Sub

        Dim client_balance As Double = Get_Client_Account_Balance(rowFirst("idaccount_register"))
        LabelBalance.Text = FormatNumber(client_balance, 2, True, True)

        ' Both hold-outs are the loaded account's: its GL's and its own (account_register).
        hold_out_amount = Get_HoldOutAmount(rowFirst("idgl4"))
        ' Runs on the shared myConn connection, which must already be open; this method has no
        ' Try, so any error here goes to the caller's Catch.
        Using cmd As New MySqlCommand("SELECT holdout FROM account_register WHERE idaccount_register=@idaccount_register", myConn)
            cmd.Parameters.AddWithValue("@idaccount_register", rowFirst("idaccount_register"))
            ' A missing row makes ExecuteScalar return Nothing, which CDec turns into 0; a NULL
            ' holdout comes back as DBNull, which CDec cannot convert, so the caller's Catch
            ' reports it.
            individual_hold_out_amount = CDec(cmd.ExecuteScalar())
        End Using
        ' Available balance is the account balance less both hold-outs, rounded to cents.
        ' For example, a balance of 1,500.00 with a hold-out of 500.00 and an individual
        ' hold-out of 0 gives 1,000.00.
        available_balance = Math.Round(client_balance - (hold_out_amount + individual_hold_out_amount), 2)
        LabelAvailableBalance.Text = FormatNumber(available_balance, 2, True, True)
    End Sub
#End Region


#Region "ADD NEW DOCUMENTS"
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub
#End Region


#Region "NAVIGATE DOCUMENTS"
    ''' <summary>
    ''' The main navigation path. CheckforChanges runs first so unsaved edits to the outgoing
    ''' document can be saved before the datasets are refilled with the newly selected one.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            CheckforChanges()

            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)

                If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                    TextBoxClientCodeHead.Text = myDataSetTranDet.Tables(0).Rows(0)("client_code")
                    TextBoxClientNameHead.Text = myDataSetTranDet.Tables(0).Rows(0)("account_name")
                    Client_ID = myDataSetTranDet.Tables(0).Rows(0)("idclient")

                    ' The image table is refilled for idclient 0 and both picture boxes are
                    ' blanked before FillDataClientImage, so the previous client's photo and
                    ' signature are gone before the new client's images load.
                    myDataSetClientImage.Tables.Clear()
                    myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                    myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                    myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

                    PictureBoxClient.Image = Nothing
                    PictureBoxSignature.Image = Nothing

                    FillDataClientImage()
                End If
            Else
                ' With no header, the existing line and explanation tables are emptied rather than
                ' refetched, and IDTran 0 stops btnAddExp_Click from adding to a missing document.
                IDTran = 0
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            ShowFirstLineBalance()


            ' Totals and read-only state are refreshed on every navigation, whether or not a
            ' header was found.
            RefreshTotals()
            UpdateReadOnlyStatus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region


#Region "TRANDET ADD"


    Private Sub btnRefreshData_Click(sender As System.Object, e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    ''' <summary>
    ''' Recomputes the document totals after any cell edit is committed.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim selected_row As DataGridViewRow = dgvTranDet.CurrentRow
            Dim colName As String = dgvTranDet.Columns(e.ColumnIndex).Name

            Select Case colName
                Case "debit"
            End Select

            RefreshTotals()
            selected_row = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run only while the cell is in edit mode, and setting e.Cancel keeps the user in the
    ''' cell with the edit still pending.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim dgvc As DataGridViewCell
            dgvc = dgvTranDet(e.ColumnIndex, e.RowIndex)

            If dgvc.IsInEditMode Then
                Dim client_account_id As Integer = 0
                ' The value tested as client_account_id is the line's idtrandet, so a line not yet
                ' saved (idtrandet null) keeps it at 0 and its debit or credit is refused.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) = False Then
                    client_account_id = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")
                End If

                Dim newCellStr As String = Trim(dgvc.EditedFormattedValue)

                Dim colName As String = dgvTranDet.Columns(e.ColumnIndex).Name

                Select Case colName
                    Case "debit"
                        If newCellStr = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If

                        If client_account_id <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If

                        ' Both sides are rounded to cents. With an available balance of 1,000.00,
                        ' entering 1000.004 rounds to 1000.00 and passes, while 1000.01 is refused
                        ' as exceeding.
                        If Math.Round(available_balance, 2) < Math.Round(CDbl(newCellStr), 2) Then
                            MsgBox("Exceeding Balance", MsgBoxStyle.Exclamation, Me.Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If newCellStr = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If

                        If client_account_id <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a doc_num_ar, gl4_code, gl4_name, client_code or account_name cell opens the
    ''' account reference selection for the current line.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(sender As Object, e As EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim selected_row As DataGridViewRow = dgvTranDet.CurrentRow

            If selected_row.Cells("doc_num_ar").Selected Then
                UpdateAccountReference()
            ElseIf selected_row.Cells("doc_num_loan").Selected Then
            ElseIf selected_row.Cells("gl4_code").Selected Then
                UpdateAccountReference()
            ElseIf selected_row.Cells("gl4_name").Selected Then
                UpdateAccountReference()
            ElseIf selected_row.Cells("client_code").Selected Then
                UpdateAccountReference()
            ElseIf selected_row.Cells("account_name").Selected Then
                UpdateAccountReference()
            End If

            selected_row = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control across cells, so the numeric key filter is
    ''' removed first and added again only for debit or credit. This keeps it from stacking up, and
    ''' from applying to text columns.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = CType(e.Control, TextBox)

                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected Or .CurrentRow.Cells("credit").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter on an account, GL or client cell does what a double-click does; SuppressKeyPress stops
    ''' the grid from also moving to the next row.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim selected_row As DataGridViewRow = dgvTranDet.CurrentRow
                If selected_row.Cells("doc_num_ar").Selected Then
                    UpdateAccountReference()
                ElseIf selected_row.Cells("doc_num_loan").Selected Then
                ElseIf selected_row.Cells("gl4_code").Selected Then
                    UpdateAccountReference()
                ElseIf selected_row.Cells("gl4_name").Selected Then
                    UpdateAccountReference()
                ElseIf selected_row.Cells("client_code").Selected Then
                    UpdateAccountReference()
                ElseIf selected_row.Cells("account_name").Selected Then
                    UpdateAccountReference()
                End If
                selected_row = Nothing

                e.SuppressKeyPress = True
            Case Keys.Down
                ' A line is added only when the current row is the last and the only one. For
                ' example, with one line at position 0, Down adds a second line; with two lines,
                ' nothing is added.
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 AndAlso myBindingSourceTranDet.Count = 1 Then
                    AddTrandetItem()
                End If
        End Select
    End Sub

#End Region


#Region "TOOLSTRIP BUTTONS"

    ''' <summary>
    ''' Asks to save pending edits before they are replaced. For users without rights, or on a
    ''' posted document, it returns at once, so any pending edits are dropped silently when the data
    ''' is refilled.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' Pushes values still held in bound controls into their rows so HasChanges can detect
            ' them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "TRANDET"
    ''' <summary>
    ''' Deletes the current line from the database at once rather than waiting for SaveDocument,
    ''' then recomputes the totals.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                Dim checkid As String = ""
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then
                    checkid = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()

                ' Update processes every changed row in the table, so other unsaved line edits are
                ' written together with this deletion.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()

                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Deletes the current header in the database, removes its entry from the document-number list
    ''' in memory, reloads if entries remain, and then passes the deleted number's id to
    ''' DocumentUnUsed.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTran.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()

                ' Captured before the removals below, because removing the document-number row
                ' changes the bound TextBoxDocNumID.
                Dim idDoc_num As String = TextBoxDocNumID.Text

                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    ' Removing the current row moves the list to a neighbouring number, and the
                    ' bound text change reloads that document through TextBoxDocNumID_TextChanged.
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                DocumentUnUsed(idDoc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one shows the error through ErrorMessage with an
            ' exclamation icon.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    Private Sub ToolStripButtonAddTranDet_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonLoan_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub ToolStripButtonAccount_Click(sender As System.Object, e As System.EventArgs)
        UpdateAccountReference()
    End Sub

    ''' <summary>
    ''' When focus leaves the grid, the first line still lacking an idtrandet, meaning it was never
    ''' saved, is removed. Find returns -1 when no such line exists, and it removes at most one line
    ''' per exit.
    ''' </summary>
    Private Sub dgvTranDet_Leave(sender As Object, e As System.EventArgs) Handles dgvTranDet.Leave
        Dim rownum As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)

        If rownum >= 0 Then
            myBindingSourceTranDet.Position = rownum
            ' Removing a row that was only added takes it out of the table entirely, so it leaves
            ' no pending change for CheckforChanges to report.
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

End Class
