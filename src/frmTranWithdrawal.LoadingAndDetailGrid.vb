' Manages a savings withdrawal document screen, loading data and handling the detail grid. The
' list of used document numbers for the project drives everything else. Moving through that list
' changes the hidden TextBoxDocNumID binding. That change reloads the transaction header, and the
' header's idtran (kept in IDTran) then loads the detail lines, the explanation and the client
' picture. Shown must build every adapter before any fill, because each fill sets parameters on
' its adapter's SelectCommand. Edits are gated by gbAdminStatus or AddRight and are refused once
' the document is posted.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmTranWithdrawal
    Inherits System.Windows.Forms.Form

    Dim report As New LocalReport
#Region "Variables"
    Private fPrintingSetup As New frmPrintingSetupPerReport

    ''' <summary>
    ''' Client picture adapter, dataset and binding source. TextBoxDocNumID_TextChanged empties them
    ''' by filling with client id 0 before FillDataClientImage loads the client picture.
    ''' </summary>
    Dim myAdapterClientImage As New MySqlDataAdapter
    Dim myDataSetClientImage As New DataSet
    Dim myBindingSourceClientImage As New BindingSource

    ''' <summary>
    ''' Header rows for the selected document number. The header text boxes bound in Shown follow
    ''' myBindingSourceTran, so this source has to be repointed whenever its table is recreated.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' Detail lines of the current header, shown in dgvTranDet and navigated with
    ''' BindingNavigator_TranDet.
    ''' </summary>
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    ''' <summary>
    ''' Explanation rows for the current idtran. btnAddExp_Click treats an empty table as "no
    ''' explanation yet".
    ''' </summary>
    Dim myAdapterExp As New MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource

    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    ''' <summary>
    ''' Used document numbers for the project. BindingNavigator_Tran is attached here, not to the
    ''' header, so navigating the form means moving through this list.
    ''' </summary>
    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Filled in Shown from the "SAVINGS WITHDRAWAL" lookup. FillData_Tran passes it through CInt,
    ''' so it must hold a number before the header is loaded.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' Id of the header currently shown. It is set to 0 when the selected document number has no
    ''' header row, and btnAddExp_Click refuses to work while it is 0.
    ''' </summary>
    Dim IDTran As Integer = 0
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister_Withdrawal
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectGL As New frmSelectGL
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fPrintingSetupWD As New frmPrintingSetup
    Dim fWDInterface As New frmWDInterface
    Dim fPrintingCustomWD As New frmPrintingCustomWD
    Dim fPrintingWD As New frmPrintingWD
    Dim fImageLargeDisplay As New frmImageLargeDisplay

    ''' <summary>
    ''' Set once in Load. Together with gbAdminStatus it decides whether adding, deleting and the
    ''' unsaved-changes prompt are allowed; admins bypass it.
    ''' </summary>
    Dim AddRight As Boolean = False
#End Region
#Region "Form Functions"
    ''' <summary>
    ''' Form-level shortcuts. The keypad Add key and Ctrl+N both create a new document, first asking
    ''' for a starting number when TextBoxStartingNumber is empty. F5 posts, F6 cancels, F8 prints
    ''' custom, the keypad Divide key searches, F12 and Ctrl+Down append a detail line, Ctrl+S saves
    ''' and Ctrl+V views the signature.
    ''' </summary>
    Private Sub frmTranCashCollection_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' An empty starting number means none has been chosen yet, so StartingNumber runs
                ' before AddNewDocument.
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument()
                End If
            Case Keys.F1
                F1Help()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.F8
                ButtonPrintDocCustom.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            ' Tab only toggles focus between the detail grid and the explanation button.
            Case Keys.Tab
                If dgvTranDet.Focused Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused Then
                    dgvTranDet.Focus()
                End If
                ' Suppressing the key stops normal tab-order navigation from also moving the
                ' focus.
                e.SuppressKeyPress = True
            Case Keys.F11
                DateTimePickerDocDate.Focus()
            Case Keys.F12
                AddTrandetItem()
                dgvTranDet.Focus()
        End Select
        ' These checks sit outside the Select, so they compare the key together with the exact
        ' modifier set. Ctrl+Down fires here, but Ctrl+Shift+Down does not.
        If e.KeyCode = Keys.Down Then
            If e.Modifiers = Keys.Control Then
                AddTrandetItem()
            End If
        End If
        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then
                btnSave.PerformClick()
            End If
        End If
        If e.KeyCode = Keys.N Then
            If e.Modifiers = Keys.Control Then
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument()
                End If
            End If
        End If
        If e.KeyCode = Keys.V Then
            If e.Modifiers = Keys.Control Then
                ToolStripButtonViewSignature.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Load only reads permissions and printing settings. All data loading waits for Shown so the
    ''' form can appear first.
    ''' </summary>
    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The id box is invisible to the user. Its text still changes with the bound
        ' document-number row, and that change event drives reloading.
        Me.TextBoxDocNumID.ForeColor = Color.Transparent

        'GET USER'S ACCESS RIGHTS
        AddRight = GetAddRight(gsUserID, "TRANSACTION-SAVINGS WITHDRAWAL")

        ' Printing parameters for this document type are kept in printing_para for the print
        ' buttons to use.
        printing_para = GetPrintingParameters("SAVINGS WITHDRAWAL")
    End Sub
    ''' <summary>
    ''' The order here matters. Adapters are created first, then the document-number list is filled.
    ''' RefreshData comes next because FillData_Tran reads the list's current position. Bindings are
    ''' added only after the tables exist.
    ''' </summary>
    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form paint before the database queries block the UI thread.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("SAVINGS WITHDRAWAL")

            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()

            FillData_DocNumUsed()
            RefreshData()

            ' After this binding, each change of position in the document-number list changes the
            ' hidden text and so triggers TextBoxDocNumID_TextChanged.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            TextBoxDateCreated.DataBindings.Add("Text", myBindingSourceTran, "date_created")
            TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")

            UpdateReadOnlyStatus()

            ButtonStartingNumber.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            ' Both conditions are needed because Position can be -1 on an empty source, and
            ' indexing Rows with it would throw.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 AndAlso myBindingSourceDocNumUsed.Position >= 0 Then
                iddoc_num = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
            End If

            ' Clearing the tables makes Fill build a new "tran" table. That is why the binding
            ' source is pointed at Tables(0) again afterwards.
            myDataSetTran.Tables.Clear()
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
    ''' <summary>
    ''' Reloads the detail lines for one header id. RefreshData passes 0 when no header was found.
    ''' The grid and navigator are rebound because Tables.Clear discards the table they were using.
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
    ''' Reloads the explanation rows for one header id, replacing the previous table the same way
    ''' the detail fill does.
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
    ''' <summary>
    ''' Reloads the users list. It takes no parameters.
    ''' </summary>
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
    ''' The grid's shared display settings are applied right after the designer controls exist,
    ''' before any data is bound.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvTranDet)

    End Sub
#End Region

#Region "Folder"
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Adds a default explanation only when the document has none. The new row has the text
    ''' "WITHDRAWAL" and is linked to IDTran. It stays in memory until SaveDocument runs. If an
    ''' explanation already exists, the method just moves focus to the text box.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then
                    Exit Sub
                End If
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            ' Tables(0) exists because FillData_Explanation always runs with the header load, even
            ' when IDTran is 0.
            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim NewRow As DataRow = myDataSetExp.Tables(0).NewRow
                NewRow("idtran") = IDTran
                NewRow("explanation") = "WITHDRAWAL"
                myDataSetExp.Tables(0).Rows.Add(NewRow)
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
    ''' Full reload of the current document. It fills users and the header, takes IDTran from the
    ''' header's current row (or 0 if there is none), then loads the detail lines and explanation
    ''' for that id. The client code, name and picture are taken from the first detail line.
    ''' </summary>
    Private Sub RefreshData()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()

            FillData_Tran()

            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The idtran value goes through ToString and is then converted implicitly to the
                ' Integer field.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If

            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                ' Only detail row 0 supplies the client shown in the header boxes and Client_ID.
                TextBoxClientCodeHead.Text = myDataSetTranDet.Tables(0).Rows(0)("client_code")
                TextBoxClientNameHead.Text = myDataSetTranDet.Tables(0).Rows(0)("account_name")
                Client_ID = myDataSetTranDet.Tables(0).Rows(0)("idclient")
                FillDataClientImage()
            End If

            ' The balance label reflects the last debit validated in the grid, so it is reset to
            ' 0.00 whenever another document loads.
            LabelBalance.Text = "0.00"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub
    ''' <summary>
    ''' Runs when the selected document number changes. CheckforChanges must come first: the fills
    ''' below replace the tables, so any unsaved edits to the previous document would otherwise be
    ''' lost without a prompt.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            CheckforChanges()

            Me.Cursor = Cursors.WaitCursor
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

                    ' Filling with client id 0 replaces the previous client's picture rows before
                    ' the new client's picture is loaded.
                    myDataSetClientImage.Tables.Clear()
                    myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                    myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                    myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

                    PictureBoxClient.Image = Nothing
                    PictureBoxSignature.Image = Nothing
                    FillDataClientImage()

                End If
            Else
                ' With no header for this number, the detail and explanation tables are emptied.
                ' This keeps the grid from showing the previous document's lines.
                IDTran = 0
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If
            LabelBalance.Text = "0.00"

            ' Totals and the read-only state are recomputed for whatever was just loaded,
            ' including the empty case.
            RefreshTotals()
            UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub
    ''' <summary>
    ''' Totals are recomputed after every finished cell edit, so debit and credit sums stay current.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim currentrow = dgvTranDet.CurrentRow
            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"

            End Select

            RefreshTotals()

            currentrow = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Validates an amount while it is still being edited; setting e.Cancel keeps the user in the
    ''' cell. Both debit and credit need a value other than "" or "0.00", and the line must already
    ''' have an idtrandet. A debit also may not exceed the account balance, with both sides rounded
    ''' to 2 decimals. For example, a balance of 1000.004 rounds to 1000.00, so a debit of 1000.00
    ''' passes and 1000.01 is rejected.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating

        Try
            Dim CurrentCell As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            If CurrentCell.IsInEditMode Then

                Dim idtrandet As Integer = 0
                ' The row is located by the binding source position. A line not yet saved has a
                ' DBNull idtrandet, which stays 0 and fails the check below.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")
                End If
                Dim NewValue As String = Trim(CurrentCell.EditedFormattedValue)
                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit" 'debit column
                        If NewValue = "" Or NewValue = "0.00" Then
                            MsgBox("Amount required for debit. Try again.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If

                        ' Check Savings/TD Balance
                        Dim Balance As Double = 0
                        ' The balance is fetched for the current line's idaccount_register and
                        ' shown in LabelBalance, even when the amount is later rejected.
                        Balance = Get_Client_Account_Balance(dgvTranDet.CurrentRow.Cells("idaccount_register").Value)
                        LabelBalance.Text = FormatNumber(Balance, 2, TriState.True, TriState.True, TriState.UseDefault)
                        If Math.Round(Balance, 2) < Math.Round(CDbl(NewValue), 2) Then
                            MsgBox("Exceeding Balance", MsgBoxStyle.Exclamation, Me.Text)
                            e.Cancel = True
                        End If

                    ' Credits get the same required-value and saved-line checks, but no balance
                    ' limit.
                    Case "credit"  'credit column
                        If NewValue = "" Or NewValue = "0.00" Then
                            MsgBox("Amount required for credit. Try again.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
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
    ''' Double-clicking opens the matching lookup for the selected column: account reference, GL
    ''' code or name, or client code or name.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim currentrow = dgvTranDet.CurrentRow
        If currentrow.Cells("doc_num_ar").Selected Then

            UpdateAccountReference()

        ElseIf currentrow.Cells("doc_num_loan").Selected Then

        ElseIf currentrow.Cells("gl4_code").Selected Then
            UpdateGL()

        ElseIf currentrow.Cells("gl4_name").Selected Then
            UpdateGL()

        ElseIf currentrow.Cells("client_code").Selected Then
            UpdateClient()

        ElseIf currentrow.Cells("account_name").Selected Then
            UpdateClient()

        End If
        currentrow = Nothing

    End Sub
    ''' <summary>
    ''' The grid reuses one editing TextBox for many cells. The key filter is therefore removed
    ''' every time and added back only for the debit and credit columns. This avoids stacking
    ''' duplicate handlers and leaves the other columns free to take any text.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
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
    ''' Enter on a reference, GL or client column opens the account reference lookup; the key is
    ''' suppressed so the grid does not move to the next row. Down on the last line appends a new
    ''' one. For example, with 3 lines and Position 2, Count equals Position + 1 and a line is
    ''' added.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim currentrow = dgvTranDet.CurrentRow
                If currentrow.Cells("doc_num_ar").Selected Then
                    UpdateAccountReference()
                ElseIf currentrow.Cells("doc_num_loan").Selected Then
                    UpdateAccountReference()
                ElseIf currentrow.Cells("gl4_code").Selected Then
                    UpdateAccountReference()
                ElseIf currentrow.Cells("gl4_name").Selected Then
                    UpdateAccountReference()
                ElseIf currentrow.Cells("client_code").Selected Then
                    UpdateAccountReference()
                ElseIf currentrow.Cells("account_name").Selected Then
                    UpdateAccountReference()
                End If
                currentrow = Nothing

                e.SuppressKeyPress = True
            Case Keys.Down
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 Then
                    AddTrandetItem()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Asks whether to save before the shown document is replaced. The method returns without
    ''' prompting for users without add rights and for posted documents.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then
                    Exit Sub
                End If
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            ' EndEdit pushes pending control edits into the DataSets so that HasChanges can see
            ' them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges Or _
                myDataSetTran.HasChanges Or _
                myDataSetTranDet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the current detail line after a confirmation whose default button is No. The guards
    ''' skip the delete for users without rights, for posted documents and when there are no lines.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then
                    Exit Sub
                End If
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                Dim idcheck As String = ""
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                End If

                ' RemoveCurrent only marks the row as deleted in the table. The adapter Update
                ' below sends the deletion to the database at once, without waiting for Save.
                myBindingSourceTranDet.RemoveCurrent()

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Totals are recomputed because the deleted line no longer counts toward them.
                RefreshTotals()

                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
