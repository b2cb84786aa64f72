' Loads and edits one forward-balance document at a time. The used-document-number list drives
' BindingNavigator_Tran and TextBoxDocNumID, and its position picks which transaction header is
' loaded. The header's idtran, kept in IDTran, keys the lines grid and the explanation text. On
' Shown, the adapters are built and the number list is filled before RefreshData loads users,
' header, lines and explanation. The controls are bound only after that, so every binding finds a
' filled table. Changing the selected number offers to save pending edits, then reloads the header
' and both child tables and recomputes the debit and credit totals from the lines table.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranForwardBalance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header row of the current document; every header control on the form binds to this binding
    ''' source.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' Lines of the current document; the grid and BindingNavigator_TranDet are pointed at this
    ''' binding source on each fill.
    ''' </summary>
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    ''' <summary>
    ''' Explanation row of the current document; TextBoxExplanation binds here and btnAddExp adds
    ''' rows to this table.
    ''' </summary>
    Dim myAdapterExp As New MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource

    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    ''' <summary>
    ''' Used document numbers of the project; moving this binding source selects which document is
    ''' loaded.
    ''' </summary>
    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    Dim myDataSetAccount As New DataSet
    Dim myAdapterAccount As New MySqlDataAdapter

    ''' <summary>
    ''' Filled once on Shown by type name and converted with CInt on every header query, so it must
    ''' hold a number before FillData_Tran runs.
    ''' </summary>
    Dim DocType_ID As String = ""

    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' Id of the loaded header. Integer Nothing is 0, so the `IDTran = Nothing` tests and
    ''' assignments in this class mean zero, that is, no document loaded.
    ''' </summary>
    Dim IDTran As Integer = 0

    ''' <summary>
    ''' Selection forms are created with this form and reused for each lookup rather than built per
    ''' call.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectGL As New frmSelectGL
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed

    ''' <summary>
    ''' Adding explanations, both delete buttons and the unsaved-changes prompt all return early
    ''' unless this or gbAdminStatus is True.
    ''' </summary>
    Dim AddRight As Boolean = False

    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the slow database loads start.
            Application.DoEvents()
            ' The type id must be known before FillData_Tran converts it with CInt inside
            ' RefreshData.
            DocType_ID = GetDocTypeID("FORWARD BALANCE LOAN")
            ' Adapters are created before any fill, because every fill writes into their
            ' SelectCommand parameters.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            ' FillData_DocNumUsed ends on the last used number, so the first document shown is the
            ' last number in the list.
            FillData_DocNumUsed()
            FillData_Loans()

            RefreshData()

            ' Once bound, a change of the selected number changes this box's text and raises
            ' TextChanged, which reloads the whole document.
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
            Dim docnum_id As String = Nothing

            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    ' Position indexes Rows directly, which matches the binding source's view only
                    ' while that view is unsorted and unfiltered.
                    docnum_id = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If

            ' Clearing the tables makes Fill create a new "tran" table instead of merging into old
            ' rows, so the binding source must be pointed at the new Tables(0) afterwards.
            myDataSetTran.Tables.Clear()

            ' When no used number exists, docnum_id stays Nothing and is passed as the number
            ' parameter as it stands.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = docnum_id
            myAdapterTran.Fill(myDataSetTran, "tran")

            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try

            ' Same reload pattern as the header. The grid and navigator are rebound to the binding
            ' source each time, because the old table object is dropped.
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

            ' Document type is passed as DBNull and used as True. Only the project narrows this
            ' list in the shown code.
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True

            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' Leaves the navigator on the newest number, which decides the header that
            ' FillData_Tran loads next.
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvTranDet)
        ' Grid settings are applied after InitializeComponent, because the grid only exists once
        ' that call has run.
        With dgvTranDet
            .Dock = DockStyle.Fill
        End With
    End Sub

    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try

            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            ' Explanations need a loaded header, because the new row is keyed by IDTran.
            If IDTran = Nothing Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            Dim myRow As DataRow

            ' The new row only lives in the data set with placeholder text until SaveDocument
            ' writes it.
            myRow = myDataSetExp.Tables(0).NewRow

            myRow("idtran") = IDTran
            myRow("explanation") = "<Explanation>"

            myDataSetExp.Tables(0).Rows.Add(myRow)

            TextBoxExplanation.ReadOnly = False
            TextBoxExplanation.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    Private Sub RefreshData()

        Try

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Order matters: the header must be filled before IDTran is read from it, and the
            ' child loads need IDTran.
            FillData_Users()
            FillData_Tran()

            IDTran = Nothing
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The id is turned into a string and converted back to Integer on assignment. With
                ' no header, IDTran stays 0 and the children are loaded for id 0.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If

            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            ' The finally block restores the status text and cursor even when a fill fails, then
            ' puts focus on the grid.
            dgvTranDet.Focus()
        End Try

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try

            ' Runs before the fills because FillData_Tran clears the tables. Pending edits of the
            ' previous document can only be saved at this point.
            CheckforChanges()

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' With no header, the child tables are emptied in place, which needs Tables(0) to
                ' exist from an earlier fill.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            RefreshTotals()
            UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try

            ' The row is the binding source's current one, also while the lines are searched.
            Dim myRow As DataRow = CType(myBindingSourceTranDet.Current, DataRowView).Row
            Dim column As String = dgvTranDet.Columns(e.ColumnIndex).Name

            ' Debit and credit exclude each other. Entering 500 as debit on a line with credit 200
            ' sets credit to 0, while entering 0 leaves the other side untouched.
            If column = "debit" Then
                If myRow("debit") <> 0 Then
                    myRow("credit") = 0
                End If
            ElseIf column = "credit" Then
                If myRow("credit") <> 0 Then
                    myRow("debit") = 0
                End If
            End If

            ' A line tied to a check keeps the check only while it has a positive credit.
            ' Otherwise the check search is updated and the check fields are cleared. Only lines
            ' without a check refresh the totals here.
            If IsDBNull(myRow("idcheck")) = False Then

                Dim idcheck As String = Nothing

                idcheck = myRow("idcheck")

                If idcheck IsNot Nothing Then
                    Dim credit As Double = CDbl(myRow("credit"))

                    If credit > 0 Then
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        myRow("idcheck") = DBNull.Value
                        myRow("check_in") = DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If

            myRow = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim cell As DataGridViewCell = dgvTranDet.Item(e.ColumnIndex, e.RowIndex)

            ' Checks only run while the cell is being edited. Setting e.Cancel keeps the user in
            ' the cell until the value is accepted.
            If cell.IsInEditMode = True Then

                Dim idtrandet As Integer = 0

                ' Unsaved lines have a DBNull idtrandet and so count as 0, which means amounts can
                ' only be typed on lines that already have a database id.
                If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idtrandet")) = False Then
                    idtrandet = CType(myBindingSourceTranDet.Current, DataRowView).Row("idtrandet")
                End If

                Dim newValue As String = Trim(cell.EditedFormattedValue)
                Dim column As String = dgvTranDet.Columns(e.ColumnIndex).Name

                If column = "debit" Then
                    ' Both checks can fail for the same value, in which case both messages are
                    ' shown in turn.
                    If newValue = "" Then
                        MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If

                    If idtrandet <= 0 Then
                        MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If

                ElseIf column = "credit" Then
                    If newValue = "" Then
                        MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If

                    If idtrandet <= 0 Then
                        MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        ' Only the two reference columns open a picker; double-clicks on the other listed columns
        ' do nothing.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        With dgvTranDet.CurrentRow
            If .Cells("doc_num_ar").Selected Then
                UpdateAccountReference()

            ElseIf .Cells("doc_num_loan").Selected Then
                UpdateLoanReference()

            ElseIf .Cells("gl4_code").Selected Then

            ElseIf .Cells("gl4_name").Selected Then

            ElseIf .Cells("check_in").Selected Then

            End If
        End With
    End Sub

    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim myTextBox As TextBox = CType(e.Control, TextBox)
                ' The grid reuses one editing TextBox for every cell. The handler is removed first
                ' so it neither stacks up nor carries over into non-amount columns.
                RemoveHandler myTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress

                If .CurrentRow.Cells("debit").Selected = True _
                Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler myTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If

            End With
        End If
    End Sub

    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            ' Enter opens the reference picker for the selected column, and the key is suppressed
            ' so the grid does not move to the next row.
            Case Keys.Enter
                With dgvTranDet.CurrentRow
                    If .Cells("doc_num_ar").Selected Then
                        UpdateAccountReference()

                    ElseIf .Cells("doc_num_loan").Selected Then
                        UpdateLoanReference()
                    End If
                End With

                e.SuppressKeyPress = True

            ' Keys.Add is the numeric keypad plus key.
            Case Keys.Add
                AddTrandetItem()
                e.SuppressKeyPress = True

            Case Keys.Down
                Dim LastRowIndex As Integer

                LastRowIndex = myDataSetTranDet.Tables(0).Rows.Count - 1

                ' Pressing Down on the last line appends a new line instead of leaving the grid.
                If LastRowIndex = myBindingSourceTranDet.Position Then
                    AddTrandetItem()
                End If

            Case Keys.Up
                Dim LastRowIndex As Integer

                LastRowIndex = myDataSetTranDet.Tables(0).Rows.Count - 1

                ' Pressing Up on a last line that was never saved removes it. For example,
                ' pressing Down then Up with no entry undoes the blank line.
                If LastRowIndex = myBindingSourceTranDet.Position Then
                    If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idtrandet")) = True Then
                        myBindingSourceTranDet.RemoveCurrent()
                        e.SuppressKeyPress = True
                        dgvTranDet.Refresh()
                    End If
                End If

            Case Keys.F10
                UpdateLoanReference()

            Case Keys.F11
                UpdateAccountReference()

            Case Keys.Tab
                ' Tab is suppressed so the grid does not move between cells, and focus goes to the
                ' explanation instead.
                TextBoxExplanation.Focus()

                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub CheckforChanges()
        Try
            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' EndEdit pushes edits still held by bound controls into the rows, so HasChanges sees
            ' them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges() = True _
            Or myDataSetTran.HasChanges() = True _
            Or myDataSetTranDet.HasChanges() = True Then

                ' Answering No leaves the changes in the data sets, and the caller's next fill
                ' then discards them.
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try

            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Me.Text) = _
                MsgBoxResult.Yes Then

                Dim idcheck As String = ""

                If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idcheck")) = False Then
                    idcheck = CType(myBindingSourceTranDet.Current, DataRowView).Row("idcheck")
                End If

                ' The deletion is written to the database at once, not on Save. Only the deletion:
                ' other lines' pending edits wait for Save.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0).Select(Nothing, Nothing, DataViewRowState.Deleted))

                RefreshTotals()

                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The whole document is deleted at once: the header row goes to the database through the
    ''' adapter, and the number is released.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try

            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this DOCUMENT?", _
                   MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Me.Text) = _
                   MsgBoxResult.Yes Then
                MDIParent1.StatusInitial.Text = "Deleting record. Please wait..."
                Application.DoEvents()

                ' Read before RemoveCurrent, because removing the header and the number moves the
                ' bindings and changes this box.
                Dim docnum_id As String = TextBoxDocNumID.Text

                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                ' Updates the whole header table, so any pending header edits are written along
                ' with the deletion.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    ' Only the local list entry is removed here; the database side of the number
                    ' is handled by DocumentUnUsed below.
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If

                ' The document is reloaded only when numbers remain; otherwise the old children
                ' stay on screen.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                DocumentUnUsed(docnum_id)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click

        AddTrandetItem()

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler.
    ''' </summary>
    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateLoanReference()
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAccountReference()
    End Sub

    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        ' Finds the first unsaved line (DBNull idtrandet) and removes it when focus leaves the
        ' grid. At most one such line is dropped per call.
        Dim rowID As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If rowID >= 0 Then
            myBindingSourceTranDet.Position = rowID
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    Private Sub RefreshTotals()
        ' Both boxes are reset to zero first, so an empty lines table shows 0.00.
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)

        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim totalDebit, totalCredit As Double

            ' Compute sums the column over the table. Debits of 1000 and 250.5 give 1,250.50 after
            ' FormatNumber, with two decimals, group separators and a leading zero.
            totalDebit = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            totalCredit = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")

            TextBoxTotalDebit.Text = FormatNumber(totalDebit, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalCredit.Text = FormatNumber(totalCredit, 2, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub
End Class
