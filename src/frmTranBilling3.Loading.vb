' Part of the billing-statement transaction form: it loads a billing document and its lines, keeps
' them in step with the list of used document numbers, and handles closing, shortcut keys,
' deleting and totals. On Shown, it builds the adapters, fills the used document-number list,
' moves to its last entry, and loads the matching document header, detail lines and explanation
' through RefreshData. After that, the hidden TextBoxDocNumID is bound to the document-number
' list, so moving through that list changes its text. The change then reloads the document through
' TextBoxDocNumID_TextChanged. IDTran, AddRight and SaveFailed are shared by all handlers: IDTran
' selects the detail and explanation rows, AddRight with gbAdminStatus gates editing, and
' SaveFailed decides whether closing is cancelled.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    Dim WithEvents myDataSetModePayment As New DataSet
    Dim WithEvents myDataSetGroup_Area As New DataSet
    ''' <summary>
    ''' Holds a command and adapter for ad hoc queries; the command gets myConn on Shown.
    ''' </summary>
    Dim myData_Process As New DataTable
    Dim myAdapter_Process As New MySqlDataAdapter
    Dim myCommand_Process As New MySqlCommand

    Dim WithEvents myAdapterPriority As New MySqlDataAdapter
    Dim WithEvents myDataSetPriority As New DataSet
    Dim WithEvents myBindingSourcePriority As New BindingSource

    Dim WithEvents myAdapterClientBilling As New MySqlDataAdapter
    Dim WithEvents myDataSetClientBilling As New DataSet
    Dim WithEvents myBindingSourceClientBilling As New BindingSource

    Dim WithEvents myAdapterBillingDetails_ADB As New MySqlDataAdapter
    Dim WithEvents myDataSetBillingDetails_ADB As New DataSet
    Dim WithEvents myBindingSourceBillingDetails_ADB As New BindingSource

    Dim WithEvents myAdapterBillingDetails As New MySqlDataAdapter
    Dim WithEvents myDataSetBillingDetails As New DataSet
    Dim WithEvents myBindingSourceBillingDetails As New BindingSource

    Dim WithEvents myAdapterTran As New MySqlDataAdapter
    Dim WithEvents myDataSetTran As New DataSet
    Dim WithEvents myBindingSourceTran As New BindingSource
    Dim WithEvents myAdapterTranDet As New MySqlDataAdapter
    Dim WithEvents myDataSetTranDet As New DataSet
    Dim WithEvents myBindingSourceTranDet As New BindingSource
    Dim WithEvents myAdapterExp As New MySqlDataAdapter
    Dim WithEvents myDataSetExp As New DataSet
    Dim WithEvents myBindingSourceExp As New BindingSource
    Dim WithEvents myAdapterUsers As New MySqlDataAdapter
    Dim WithEvents myDataSetUsers As New DataSet
    Dim WithEvents myBindingSourceUsers As New BindingSource
    Dim WithEvents myAdapterDocNumUsed As New MySqlDataAdapter
    Dim WithEvents myDataSetDocNumUsed As New DataSet
    Dim WithEvents myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Set once on Shown from the "BILLING STATEMENT" document type and converted with CInt on each
    ''' header query.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' Id of the loaded transaction header; 0 means no document is loaded, which blocks adding
    ''' explanations and makes the detail and explanation queries run with id 0.
    ''' </summary>
    Dim IDTran As Integer = 0
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedReleaseBilling
    Dim fSelectAccountRegister As New frmSelectAccountRegisterBilling
    Dim fSelectClient As New frmSelectClient
    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fImportBillingColumn As New frmBillingColumnInterface
    Dim fPrintingBillingList As New frmPrintingBillingList
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Dim fSelectLoanPostedReleaseEdit As New frmSelectLoanPostedReleaseBillingEdit
    Dim fSelectAccountRegisterEdit As New frmSelectAccountRegisterBillingEdit
    ''' <summary>
    ''' Result of the per-user "TRANSACTION-BILLING" right check, read together with gbAdminStatus
    ''' before any edit, delete or save prompt.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Reset at the start of CheckforChanges and read by FormClosing right after it returns.
    ''' </summary>
    Dim SaveFailed As Boolean = False
    Dim lDisplayIt As Boolean = True
    Dim lDisplay_Details As Boolean = True

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing is cancelled only when the save fails, so answering No discards the changes.
    ''' </summary>
    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs the same unsaved-changes prompt used when switching documents before the form is
        ' allowed to close.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shortcuts: F5 posts, F8 prints, the numeric-keypad divide key searches, and F12 moves
        ' focus in a loop from the document lines to the billing details, then to the search box,
        ' then back to the lines.
        Select Case e.KeyCode
            Case Keys.F5
                PostTran()
            Case Keys.F12
                If DataGridViewBillDetails.Focused = True Then
                    TextBoxSearch.Focus()
                ElseIf dgvTranDet.Focused = True Then
                    DataGridViewBillDetails.Focus()
                ElseIf TextBoxSearch.Focused Then
                    dgvTranDet.Focus()
                End If
            Case Keys.F8
                ButtonPrintDoc.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()
        End Select
        ' Modifiers must equal Control exactly, so Ctrl+Shift+N or Ctrl+Alt+S do not trigger
        ' these.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewDocument()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Makes the bound document-number id invisible while it still drives reloading through its
        ' TextChanged handler.
        TextBoxDocNumID.ForeColor = Color.Transparent
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form paint before the slow loading below starts.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("BILLING STATEMENT")
            myCommand_Process.Connection = myConn
            ' Every adapter must exist before the Fill methods below, because they set parameters
            ' on these SelectCommands.
            myAdapterTran = ModuleCommands.CreateAdapterCommands_Tran
            myAdapterTranDet = ModuleCommands.CreateAdapterCommands_TranDet_Billing()
            myAdapterBillingDetails = ModuleCommands.CreateAdapterCommands_TranDet_BillingDetails()
            myAdapterExp = ModuleCommands.CreateAdapterCommands_Explanation
            myAdapterUsers = ModuleCommands.CreateAdapterCommands_Users()
            myAdapterDocNumUsed = ModuleCommands.CreateAdapterCommands_DocNum
            myAdapterBillingDetails_ADB = ModuleCommands.CreateAdapterCommands_TranDet_BillingDetails_ADB()
            ' Must run before RefreshData, because FillData_Tran reads the current position of the
            ' used document-number list to pick the header.
            FillData_DocNumUsed()
            FillData_ModePayment()
            FillDataGroup_Area()

            myAdapterPriority = ModuleCommands.CreateAdapterCommands_PriorityTableLoan
            myAdapterPriority.Fill(myDataSetPriority, "priority")

            RefreshData()

            ' Once bound, every position change in the document-number list, including from
            ' BindingNavigator_Tran, changes this text and so reloads the document.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Value", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            UpdateReadOnlyStatus()
            dgvTranDet.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub FillData_Tran()
        Try
            Dim vdoc As String = Nothing
            ' With an empty list or no current row, vdoc stays Nothing and is passed to the query
            ' as the document-number parameter.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 AndAlso myBindingSourceDocNumUsed.Position >= 0 Then
                vdoc = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
            End If
            ' Clearing the tables makes Fill build a new "tran" table at index 0, so the binding
            ' source is pointed at the new table afterwards.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = vdoc
            myAdapterTran.Fill(myDataSetTran, "tran")

            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the lines of transaction id and rebinds the grid and its navigator to the new table.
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
    ''' Loads rows from trandet_billing_adb into the same dataset as the document lines, replacing
    ''' them. client_name is aliased to account_name so the rows fit the same grid column. The
    ''' adapter and command are local and disposed in Finally.
    ''' </summary>
    Private Sub FillData_TranDet_ADB()
        Dim adp As New MySqlDataAdapter
        Dim sqlcmd As New MySqlCommand
        Try
            sqlcmd.Connection = myConn
            sqlcmd.CommandText = "SELECT client_code, client_name as account_name, total_bill" & _
                                 " FROM trandet_billing_adb"

            myDataSetTranDet.Tables.Clear()
            adp.SelectCommand = sqlcmd
            adp.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            adp.Dispose()
            sqlcmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the billing-details table named "adb" and binds it, with no parameters set here.
    ''' </summary>
    Private Sub FillData_Billing_ADB()
        Try
            myDataSetBillingDetails_ADB.Tables.Clear()
            myAdapterBillingDetails_ADB.Fill(myDataSetBillingDetails_ADB, "adb")
            myBindingSourceBillingDetails_ADB.DataSource = myDataSetBillingDetails_ADB.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same table name "adb" as FillData_Billing_ADB, but in its own dataset, so the two
    ''' do not collide.
    ''' </summary>
    Private Sub FillData_Billing()
        Try
            myDataSetBillingDetails.Tables.Clear()
            myAdapterBillingDetails.Fill(myDataSetBillingDetails, "adb")
            myBindingSourceBillingDetails.DataSource = myDataSetBillingDetails.Tables(0)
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

    ''' <summary>
    ''' Loads document numbers marked used for the current project with no document-type filter,
    ''' binds them to the document navigator and moves to the last row returned.
    ''' </summary>
    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(dgvTranDet, 5, True, False)
        Set_DataGridview_Properties(DataGridViewBillDetails, 5, False, False)
    End Sub

    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            ' The explanation row can only be added by an admin or a user with add right, for a
            ' loaded document that is not posted.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Assumes FillData_Explanation has already created the explanation table; the
            ' placeholder text is meant to be overwritten in the now-editable box.
            Dim newRow As DataRow = myDataSetExp.Tables(0).NewRow()
            newRow("idtran") = IDTran
            newRow("explanation") = "<Explanation>"
            myDataSetExp.Tables(0).Rows.Add(newRow)
            TextBoxExplanation.ReadOnly = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    ''' <summary>
    ''' Reloads users, then the header for the current document number, then the header's lines and
    ''' explanation. When no header is found, IDTran stays 0, so the lines and explanation are
    ''' queried with 0.
    ''' </summary>
    Private Sub RefreshData()
        Try
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()
            FillData_Tran()

            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The id is read as a string and implicitly converted to Integer when it is
                ' assigned to IDTran.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If
            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            ' Called first so unsaved edits to the previous document can be saved before its
            ' tables are refilled for the new number.
            CheckforChanges()
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                IDTran = 0
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            RefreshTotals()

            UpdateReadOnlyStatus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    Private Sub CheckforChanges()
        ' Reset first so a failure from an earlier call cannot keep the form from closing.
        SaveFailed = False
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' Users without rights and posted documents return here without a prompt, so any
            ' pending edits are not offered for saving.
            If CheckBoxPosted.Checked Then Exit Sub
            ' EndEdit commits edits still in progress in bound controls, so HasChanges can see
            ' them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                lblStatus.ForeColor = Color.Green
                lblStatus.Text = "Deleting record. Please wait..."
                Application.DoEvents()

                ' The number is released while TextBoxDocNumID still shows the deleted document's
                ' id; removing the list entry below moves the position and changes that text.
                ModuleCommands.DocumentUnUsed(TextBoxDocNumID.Text)
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                ' The removed row is marked deleted, and Update sends that delete to the database.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ShowSelectedRowsBillingDetail()
                RefreshTotals_BillingDetail()

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    ' Removing the current entry moves the list position, so the bound text
                    ' changes and the next document is loaded through TextChanged.
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then RefreshData()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
        End Try
    End Sub

    Private Sub RefreshTotals()
        ' Shows zero first; Compute over an empty table returns DBNull, which cannot be cast to
        ' Double, hence the row check. For example, lines of 1500 and 250.5 give 1750.5, shown as
        ' "1,750.50".
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim vtotaldebit As Double = myDataSetTranDet.Tables(0).Compute("sum(total_bill)", "")
            TextBoxTotalDebit.Text = FormatNumber(vtotaldebit, 2, TriState.True, TriState.True)
        End If
    End Sub
    Private Sub RefreshTotals_BillingDetail()
        TextBoxTotalBillingPerClient.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        If myDataSetBillingDetails.Tables(0).Rows.Count > 0 Then
            ' Same pattern as RefreshTotals, but it sums the billing column of the billing-details
            ' table into the per-client total.
            Dim vtotaldebit1 As Double = myDataSetBillingDetails.Tables(0).Compute("sum(billing)", "")
            TextBoxTotalBillingPerClient.Text = FormatNumber(vtotaldebit1, 2, TriState.True, TriState.True)
        End If
    End Sub
End Class
