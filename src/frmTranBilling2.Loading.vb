' Drives a billing-statement screen whose records are reached through a list of used document
' numbers. On Shown, the data adapters are built and that list is loaded and moved to its last
' entry. The header, detail and explanation tables for the selected number are then loaded, and
' the controls are bound to them. Because TextBoxDocNumID is bound to the document-number list,
' each navigator move changes its text, and TextChanged reloads the header, details, explanation
' and totals for the new number. IDTran holds the loaded header's idtran, or 0 when there is none.
' CheckforChanges offers to save edits before a reload or close, and SaveFailed decides whether
' closing is cancelled.
Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing is cancelled only when the save fails. Answering No to the save prompt lets the form
    ''' close and the unsaved edits are dropped.
    ''' </summary>
    Private Sub frmTranCashCollection_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CheckforChanges resets SaveFailed to False before anything else, so a value left over
        ' from an earlier save attempt cannot keep the form open.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    ''' <summary>
    ''' Keys pressed inside child controls reach this handler only when the form's KeyPreview is
    ''' True.
    ''' </summary>
    Private Sub frmTranCashCollection_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F5
                PostTran()
            ' F12 cycles focus from TextBoxSearch to dgvTranDet, then to DataGridViewBillDetails,
            ' and back to TextBoxSearch; if none of the three has focus, nothing happens.
            Case Keys.F12
                If DataGridViewBillDetails.Focused Then
                    TextBoxSearch.Focus()
                Else
                    If dgvTranDet.Focused Then
                        DataGridViewBillDetails.Focus()
                    Else
                        If TextBoxSearch.Focused Then
                            dgvTranDet.Focus()
                        End If
                    End If
                End If
            Case Keys.F8
                ButtonPrintDoc.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()
        End Select

        ' Modifiers must equal Control exactly, so Ctrl+Shift+N or Ctrl+Alt+S are ignored.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewDocument()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
    End Sub

    Private Sub frmTranCashCollection_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' A transparent fore colour keeps the bound iddoc_num value out of sight while the box
        ' still holds it for TextChanged and DocumentUnUsed.
        Me.TextBoxDocNumID.ForeColor = System.Drawing.Color.Transparent
        ' AddRight, combined with gbAdminStatus, gates every editing path in this form: adding an
        ' explanation, deleting, and the save prompt.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
    End Sub

    Private Sub frmTranCashCollection_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        Try
            ' Lets the form finish painting before the slow loading below blocks the UI thread.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("BILLING STATEMENT")

            myCommand_Process.Connection = myConn

            ' The adapters must exist before any FillData_* call, because those methods set
            ' parameters on their SelectCommand.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet_Billing()
            myAdapterBillingDetails = CreateAdapterCommands_TranDet_BillingDetails()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            myAdapterBillingDetails_ADB = CreateAdapterCommands_TranDet_BillingDetails_ADB()

            ' The document-number list has to be loaded before RefreshData, because FillData_Tran
            ' reads the current position of myBindingSourceDocNumUsed to pick the header.
            FillData_DocNumUsed()
            FillData_ModePayment()
            FillDataGroup_Area()

            myAdapterPriority = CreateAdapterCommands_PriorityTableLoan()
            myAdapterPriority.Fill(myDataSetPriority, "priority")

            RefreshData()

            ' The bindings are added only after RefreshData, so that each binding source already
            ' has a table with the named columns.
            Me.TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            Me.TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            Me.TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            Me.DateTimePickerDocDate.DataBindings.Add("Value", myBindingSourceTran, "doc_date")
            Me.CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            Me.CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            Me.TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            Me.TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")

            UpdateReadOnlyStatus()

            Me.dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Loads the header rows for the selected document number, filtered by project and document
    ''' type.
    ''' </summary>
    Private Sub FillData_Tran()

        Try
            ' This stays Nothing when the list is empty or has no current row, and it is then sent
            ' as the @iddoc_num value.
            Dim iddoc_num As String = Nothing

            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    ' The binding source position is used directly as a row index into the table,
                    ' which matches only while that binding source is neither sorted nor filtered.
                    iddoc_num = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If

            ' Removing the tables, rather than only their rows, lets Fill create a fresh "tran"
            ' table so that Tables(0) always refers to the new result.
            myDataSetTran.Tables.Clear()

            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            ' DocType_ID is a String; if it is not numeric, CInt throws and the Catch only shows
            ' the message.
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
    ''' Loads the detail rows of header id into dgvTranDet; id 0 is passed when no header is loaded.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)

        Try

            myDataSetTranDet.Tables.Clear()

            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            ' The grid and navigator are re-pointed on every call because Tables.Clear discarded
            ' the table they were bound to.
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the same detail dataset, grid and navigator as FillData_TranDet, but with every row of
    ''' trandet_billing_adb, unfiltered by IDTran.
    ''' </summary>
    Private Sub FillData_TranDet_ADB()
        Dim mydata As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT client_code, client_name as account_name, total_bill FROM trandet_billing_adb"

            myDataSetTranDet.Tables.Clear()

            mydata.SelectCommand = mycommand
            mydata.Fill(myDataSetTranDet, "trandet")

            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The adapter and command are local to this call, so they are disposed here, while the
            ' shared myConn is left open.
            mydata.Dispose()
            mycommand.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Reloads the dataset from myAdapterBillingDetails_ADB without setting any parameter, so it
    ''' runs with whatever values that adapter's command already holds.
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

    Private Sub FillData_Billing()

        Try

            ' Its result is the table RefreshTotals_BillingDetail sums through the "billing"
            ' column.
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

    ''' <summary>
    ''' Reloads the full users list through myAdapterUsers without any filter set here.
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
            ' The document-type parameter is sent as NULL, while @used is True, so the list
            ' requested is of used numbers for the project.
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")

            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)

            ' The header navigator moves through document numbers rather than header rows, and
            ' each move reaches the data through TextBoxDocNumID's TextChanged.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' Starting at the last entry makes the form open on the last document number in the
            ' list.
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#Region "  FORM VARIABLES  "

    Dim myDataSetModePayment As New DataSet
    Dim myDataSetGroup_Area As New DataSet

    Dim myData_Process As DataTable = New DataTable
    Dim myAdapter_Process As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myCommand_Process As New MySql.Data.MySqlClient.MySqlCommand

    Dim myAdapterPriority As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetPriority As New DataSet
    Dim myBindingSourcePriority As New BindingSource

    Dim myAdapterClientBilling As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetClientBilling As New DataSet
    Dim myBindingSourceClientBilling As New BindingSource

    Dim myAdapterBillingDetails_ADB As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetBillingDetails_ADB As New DataSet
    Dim myBindingSourceBillingDetails_ADB As New BindingSource

    Dim myAdapterBillingDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetBillingDetails As New DataSet
    Dim myBindingSourceBillingDetails As New BindingSource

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

    Dim myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Kept as text from GetDocTypeID and converted with CInt when it is used as a query parameter.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' The idtran of the loaded header, or 0 when no header is loaded; btnAddExp refuses to add an
    ''' explanation while it is 0.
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
    Dim fPrintingSetupJV As New frmPrintingSetup
    Dim fPrintingBillingList As New frmPrintingBillingList
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease

    Dim fSelectLoanPostedReleaseEdit As New frmSelectLoanPostedReleaseBillingEdit
    Dim fSelectAccountRegisterEdit As New frmSelectAccountRegisterBillingEdit

    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Read by FormClosing to decide whether closing is cancelled.
    ''' </summary>
    Dim SaveFailed As Boolean = False

    Dim lDisplayIt As Boolean = True
    Dim lDisplay_Details As Boolean = True

#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(Me.dgvTranDet, 5, True, False)
        Set_DataGridview_Properties(Me.DataGridViewBillDetails, 5, False, False)

    End Sub

    ''' <summary>
    ''' Adds a placeholder explanation row for the loaded, unposted transaction, but it does not
    ''' save the row.
    ''' </summary>
    Private Sub btnAddExp_Click(sender As Object, e As System.EventArgs) Handles btnAddExp.Click

        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If IDTran = 0 Then : Exit Sub : End If
            If Me.CheckBoxPosted.Checked Then : Exit Sub : End If

            Dim NewRow As DataRow
            ' Tables(0) exists only after FillData_Explanation has run; the new row makes
            ' myDataSetExp.HasChanges True, so CheckforChanges will offer to save it.
            NewRow = myDataSetExp.Tables(0).NewRow()
            NewRow("idtran") = IDTran
            NewRow("explanation") = "<Explanation>"
            myDataSetExp.Tables(0).Rows.Add(NewRow)

            Me.TextBoxExplanation.ReadOnly = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click

        SaveDocument()

    End Sub

    ''' <summary>
    ''' Reloads the users, the header for the current document number, and that header's details and
    ''' explanation, in that order, because the later loads need IDTran from the header.
    ''' </summary>
    Private Sub RefreshData()

        Try

            Me.lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()
            FillData_Tran()
            IDTran = 0

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The idtran value is turned into a string and then converted implicitly into the
                ' Integer field.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If

            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
            ' Runs in Finally, so the detail grid regains focus even after a load error.
            Me.dgvTranDet.Focus()
        End Try

    End Sub


    ''' <summary>
    ''' Fires whenever the bound iddoc_num changes, which happens on each move of the
    ''' document-number navigator.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxDocNumID.TextChanged

        Try

            ' Pending edits are offered for saving first, because FillData_Tran and the detail
            ' loads below discard the current tables.
            CheckforChanges()

            Me.lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()

            If myDataSetTran.Tables(0).Rows.Count > 0 Then

                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString

                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)

            Else
                IDTran = 0
                ' Only the rows are cleared here, not the tables, so the grid bindings and the
                ' RefreshTotals call below still find Tables(0).
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            RefreshTotals()
            UpdateReadOnlyStatus()


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub btnRefreshData_Click(sender As Object, e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    ''' <summary>
    ''' Does nothing without the admin or add right, or on a posted document, so in those cases any
    ''' edits are dropped on the next reload.
    ''' </summary>
    Private Sub CheckforChanges()

        SaveFailed = False
        Try

            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If Me.CheckBoxPosted.Checked Then : Exit Sub : End If

            ' EndEdit commits edits still open in the bound controls into their DataRows; without
            ' it, an edit in progress would not count in HasChanges.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If (myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges) = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                                 MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonTranDelete_Click(sender As Object, e As System.EventArgs) Handles ToolStripButtonTranDelete.Click

        Try

            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If Me.CheckBoxPosted.Checked Then : Exit Sub : End If

            If myDataSetTran.Tables(0).Rows.Count <= 0 Then : Exit Sub : End If

            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                Me.lblStatus.ForeColor = Color.Green
                Me.lblStatus.Text = "Deleting record. Please wait..."
                Application.DoEvents()

                '1. document numbers
                DocumentUnUsed(Me.TextBoxDocNumID.Text)


                '2. main file
                myBindingSourceTran.RemoveCurrent()
                ' RemoveCurrent marks the header row as Deleted, and Update then sends that
                ' deletion through the adapter's DeleteCommand.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ShowSelectedRowsBillingDetail()
                RefreshTotals_BillingDetail()

                'refresh data
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    ' Dropping the deleted number from the list moves its position, which changes
                    ' TextBoxDocNumID and triggers a reload of the neighbouring document.
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If

                ' RefreshData is skipped when no document numbers remain, leaving the screen as
                ' the delete left it.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Me.lblStatus.ForeColor = Color.DimGray
            Me.lblStatus.Text = "Ready."

        End Try
    End Sub


    ''' <summary>
    ''' Shows the sum of total_bill over the detail rows, or "0.00" when there are none; for
    ''' example, rows of 1250.5 and 749.5 give "2,000.00".
    ''' </summary>
    Private Sub RefreshTotals()

        ' With these FormatNumber arguments, the value has two decimals and a leading zero, and
        ' negative values appear in parentheses, so -5 shows as "(5.00)".
        Me.TextBoxTotalDebit.Text = FormatNumber(0, 2, True, True, TriState.UseDefault)
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then

            Dim dblTotalDebit As Double = myDataSetTranDet.Tables(0).Compute("sum(total_bill)", "")

            Me.TextBoxTotalDebit.Text = FormatNumber(dblTotalDebit, 2, True, True, TriState.UseDefault)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same formatting as RefreshTotals, but sums the "billing" column of the
    ''' billing-details table, for example 300 and 200.25 giving "500.25".
    ''' </summary>
    Private Sub RefreshTotals_BillingDetail()

        Me.TextBoxTotalBillingPerClient.Text = FormatNumber(0, 2, True, True, TriState.UseDefault)
        If myDataSetBillingDetails.Tables(0).Rows.Count > 0 Then

            Dim dblTotalBilling As Double = myDataSetBillingDetails.Tables(0).Compute("sum(billing)", "")

            Me.TextBoxTotalBillingPerClient.Text = FormatNumber(dblTotalBilling, 2, True, True, TriState.UseDefault)
        End If

    End Sub

End Class
