' Loads and edits one journal voucher: a header row ("tran"), its debit/credit lines ("trandet")
' and one explanation row, each held in its own MySQL data adapter, DataSet and BindingSource
' fields. A load runs from RefreshData or a change of TextBoxDocNumID into FillData_Tran, which is
' keyed by ProjectID, DocType_ID and iddoc_num. IDTran is then taken from the current header row,
' and FillData_TranDet, FillData_Explanation and RefreshTotals follow from it. Edit and delete
' handlers share one guard: gbAdminStatus Or AddRight must be true and CheckBoxPosted unchecked,
' otherwise they exit without a message. Most handlers index Tables(0), so a fill must have
' created each table first, and deletes write to the database at once through the adapters.
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class frmTranJournalVoucher_View
    Inherits System.Windows.Forms.Form

    'Transaction
    Dim WithEvents myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource
    'TranDet
    Dim WithEvents myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource
    'Explanation
    Dim WithEvents myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource
    'users
    Dim myAdapterUsers As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    'DocNumUsed
    Dim WithEvents myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Held as text but converted with CInt in FillData_Tran, so it must contain a whole number
    ''' before any load runs; otherwise the conversion error is only shown in a message box.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' Key of the loaded header row, used to fetch details and the explanation; 0 means no header
    ''' is loaded, and btnAddExp and UpdateChecks exit on 0.
    ''' </summary>
    Dim IDTran As Integer = 0

    'Document
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister

    Dim fSelectClient As New frmSelectClient

    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch

    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber

    Dim fSelectDocumentUsed As New frmSelectDocumentUsed

    'Printing
    Dim fPrintingSetupJV As New frmPrintingSetup
    Dim fPrintingJV As New frmPrintingJV
    Dim fPrintingCustomJV As New frmPrintingCustomJV

    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease

    ''' <summary>
    ''' Paired with gbAdminStatus in every edit guard; while both are false, add, delete and
    ''' save-prompt actions do nothing.
    ''' </summary>
    Dim AddRight As Boolean = False

    Private Sub FillData_Tran()
        Try
            ' Removing the old table makes Fill build a fresh "tran" table with the current schema
            ' instead of merging rows into the previous document's table.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num

            myAdapterTran.Fill(myDataSetTran, "tran")

            ' The binding source must be pointed at the new table object, because the one it held
            ' was removed above.
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Called with IDTran 0 when no header exists, so Fill still creates an empty "trandet"
            ' table with its columns, which RefreshTotals and the grid handlers need.
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id

            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            ' The grid and navigator are rebound on each fill because Tables(0) is a new object
            ' every time.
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

            ' The explanation table holds at most the single row that btnAddExp creates when the
            ' document has none.
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Users()
        Try
            ' Takes no parameters; the DataSet is Friend, so other code in the assembly can read
            ' the loaded users.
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
            ' @iddoc_type is sent as DBNull while @used is True, so the list covers used document
            ' numbers of the project rather than of one document type.
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = System.DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True

            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")

            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            ' The header navigator walks this list of used document numbers, not
            ' myBindingSourceTran.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed

            ' Leaves the position on the last loaded row.
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(dgvTranDet, 10, False, False)


    End Sub

    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            ' One row per document: a placeholder with this IDTran is added only when the table is
            ' empty, and the textbox is unlocked for it; otherwise focus simply moves to the
            ' existing text.
            If gbAdminStatus Or AddRight = True Then
                If IDTran = 0 Then
                    Exit Sub
                End If
                If CheckBoxPosted.Checked = True Then

                    Exit Sub
                End If

                If myDataSetExp.Tables(0).Rows.Count = 0 Then
                    Dim rowView As DataRow = myDataSetExp.Tables(0).NewRow
                    rowView("idtran") = IDTran
                    rowView("explanation") = "<Explanation>"
                    myDataSetExp.Tables(0).Rows.Add(rowView)
                    TextBoxExplanation.ReadOnly = False
                    TextBoxExplanation.Focus()
                Else
                    TextBoxExplanation.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    Private Sub RefreshData()
        Try
            ' DoEvents lets the status label and cursor repaint before the blocking queries run.
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            lblStatus.ForeColor = Color.Green
            Application.DoEvents()

            FillData_Users()
            FillData_Tran()

            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The key is read as text and converted to Integer on assignment, e.g. "125"
                ' becomes 125; the row used is the header binding position after the fill.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
            End If

            ' Runs even when IDTran stays 0, so the detail and explanation tables always exist
            ' after a refresh.
            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    'Document Events
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            ' Pending edits of the document being left are offered for saving before its data is
            ' replaced by the newly selected number.
            CheckforChanges()
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' With no header row the detail tables are emptied in place instead of refilled,
                ' which assumes a previous load already created Tables(0).
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If


            ' Totals and read-only state must follow the new document, even when it is empty.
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

    Private Sub dgvTranDet_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            ' The row comes from the binding position, so it relies on the grid's current row and
            ' myBindingSourceTranDet staying in step.
            Dim row1 As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            Dim columnname As String = dgvTranDet.Columns(e.ColumnIndex).Name

            ' Keeps a line one-sided: typing 500 in debit turns credit to 0, while typing 0 in
            ' debit leaves credit as it was; credit works the same way.
            If columnname = "debit" Then
                If Not row1("debit") = 0 Then
                    row1("credit") = 0
                End If
            ElseIf columnname = "credit" Then
                If Not row1("credit") = 0 Then
                    row1("debit") = 0
                End If
            End If

            ' For a line with a check, UpdateChecksSearch runs on the check key; if credit is no
            ' longer above 0, the check link and check_in are also cleared. Totals are refreshed
            ' here only for lines without a check.
            If Not IsDBNull(row1("idcheck")) Then
                Dim idcheck As String
                idcheck = Nothing
                idcheck = row1("idcheck")
                If Not idcheck Is Nothing Then
                    Dim credit As Double = row1("credit")
                    If credit > 0 Then
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        row1("idcheck") = System.DBNull.Value
                        row1("check_in") = System.DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If


            row1 = Nothing


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvTranDet_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim CellTemp As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            ' Only cells actually being edited are checked, so moving across cells without typing
            ' raises no messages.
            If CellTemp.IsInEditMode Then
                Dim IDTranDet As Integer = 0
                ' Lines added in the grid but not yet saved have a DBNull idtrandet, so IDTranDet
                ' stays 0 and any debit or credit entry on them is refused.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    IDTranDet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                End If
                Dim formattedValue As String = Trim(CellTemp.EditedFormattedValue)

                Dim columnname As String = dgvTranDet.Columns(e.ColumnIndex).Name
                If columnname = "debit" Then
                    If formattedValue = "" Then
                        MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                        ' Cancelling keeps the cell in edit mode; both messages can show for one
                        ' cell when it is blank and the line is unsaved.
                        e.Cancel = True
                    End If
                    If IDTranDet <= 0 Then
                        MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If
                ElseIf columnname = "credit" Then
                    If formattedValue = "" Then
                        MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If
                    If IDTranDet <= 0 Then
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
        ' An empty detail table means there is no current line to act on.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If
        Dim rowView As DataGridViewRow = dgvTranDet.CurrentRow
        ' The selected column picks the lookup: account reference, loan balance, GL account or
        ' client.
        If rowView.Cells("doc_num_ar").Selected = True Then
            UpdateAccountReference()
        ElseIf rowView.Cells("doc_num_loan").Selected = True Then
            UpdateLoanPreviousBalance()
        ElseIf rowView.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf rowView.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf rowView.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf rowView.Cells("account_name").Selected = True Then
            UpdateClient()
        End If
        rowView = Nothing

    End Sub

    Private Sub dgvTranDet_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                ' The editing TextBox is reused across cells, so the handler is removed first to
                ' avoid stacking it and then added only while a debit or credit cell is edited.
                Dim txt As TextBox = e.Control
                RemoveHandler txt.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected Or .CurrentRow.Cells("credit").Selected Then
                    AddHandler txt.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With

        End If
    End Sub

    Private Sub dgvTranDet_GotFocus(sender As Object, e As EventArgs) Handles dgvTranDet.GotFocus
        ' Shared helper changes the header colouring when the grid gains focus.
        ModuleDatagridview.ColumnHeaderColor_GotFocus(dgvTranDet)


    End Sub

    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim rowView As DataGridViewRow = dgvTranDet.CurrentRow
                ' Same column dispatch as a double-click, with check_in also opening UpdateChecks.
                If rowView.Cells("doc_num_ar").Selected = True Then
                    UpdateAccountReference()
                ElseIf rowView.Cells("doc_num_loan").Selected = True Then
                    UpdateLoanPreviousBalance()
                ElseIf rowView.Cells("client_code").Selected = True Then
                    UpdateClient()
                ElseIf rowView.Cells("account_name").Selected = True Then
                    UpdateClient()
                ElseIf rowView.Cells("gl4_code").Selected = True Then
                    UpdateGL()
                ElseIf rowView.Cells("gl4_name").Selected = True Then
                    UpdateGL()
                ElseIf rowView.Cells("check_in").Selected = True Then
                    UpdateChecks()
                End If
                rowView = Nothing
                ' Stops Enter from also moving the grid to the next row after the lookup.
                e.SuppressKeyPress = True
            Case Keys.Add
                ' The numeric keypad plus key appends a line.
                AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down
                ' With 3 lines x is 2, so pressing Down on the third line (position 2) appends a
                ' new line instead of only moving.
                Dim x As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If x = myBindingSourceTranDet.Position Then
                    AddTrandetItem()
                End If
            Case Keys.Up
                Dim x As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If x = myBindingSourceTranDet.Position Then
                    ' Up on the last line removes it only when it has never been saved (DBNull
                    ' idtrandet), undoing an accidental append.
                    If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                        myBindingSourceTranDet.RemoveCurrent()


                        e.SuppressKeyPress = True

                        dgvTranDet.Refresh()
                    End If
                End If
            Case Keys.F10
                UpdateLoanPreviousBalance()
            Case Keys.F11
                UpdateAccountReference()
            Case Keys.F12
                UpdateGL()
        End Select
    End Sub

    ''' <summary>
    ''' Commits any open edits to the rows first, because HasChanges does not see values still held
    ''' in a binding source edit. Answering No keeps the changes only until the next fill clears the
    ''' tables.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked = True Then

                    Exit Sub
                End If
                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceExp.EndEdit()
                If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Then

                    If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        SaveDocument()
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonTrandetDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked = True Then

                    Exit Sub
                End If

                ' An empty table has no current row to delete.
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                    Exit Sub
                End If

                If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                    Dim idcheck As String = ""
                    If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
                        idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                    End If

                    ' Only the current line is removed, after confirmation; the default button is
                    ' No.
                    myBindingSourceTranDet.RemoveCurrent()

                    myBindingSourceTranDet.EndEdit()
                    ' Selecting rows in the Deleted state sends only this removal to the database,
                    ' leaving other unsaved edits in the table untouched.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0).Select(Nothing, Nothing, DataViewRowState.Deleted))
                    ' Totals drop the removed line at once.
                    RefreshTotals()

                    MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTranDelete.Click
        Try

            If gbAdminStatus Or AddRight = True Then

                If CheckBoxPosted.Checked = True Then
                    Exit Sub
                End If


                If myDataSetTran.Tables(0).Rows.Count > 0 Then
                    If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                        lblStatus.ForeColor = Color.Green
                        lblStatus.Text = "Deleting record. Please wait..."
                        Application.DoEvents()

                        ' Captured before removal and refresh, because those steps can change the
                        ' text box before DocumentUnUsed receives it.
                        Dim iddoc_num As String = TextBoxDocNumID.Text

                        myBindingSourceTran.RemoveCurrent()

                        myBindingSourceTran.EndEdit()
                        ' The whole header table is passed, so every pending change in it is
                        ' written along with the delete.
                        myAdapterTran.Update(myDataSetTran.Tables(0))

                        ' Drops the number from the used-number list that drives the header
                        ' navigator.
                        If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                            myBindingSourceDocNumUsed.RemoveCurrent()
                        End If

                        ' Reloads only while other used numbers remain, so the form moves to one
                        ' of them.
                        If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                            RefreshData()
                        End If

                        DocumentUnUsed(iddoc_num)

                        MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors here go through ErrorMessage and an exclamation box, unlike the plain message
            ' boxes elsewhere.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()

    End Sub

    Private Sub ToolStripButtonLoan_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    Private Sub ToolStripButtonAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    Private Sub dgvTranDet_Leave(sender As Object, e As EventArgs) Handles dgvTranDet.Leave

        ' When focus leaves the grid, the first unsaved line (DBNull idtrandet) is dropped so an
        ' empty appended row is not left behind; only one such line is removed per Leave.
        Dim rowIndex As Integer = myBindingSourceTranDet.Find("idtrandet", System.DBNull.Value)
        If rowIndex >= 0 Then
            myBindingSourceTranDet.Position = rowIndex
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    Private Sub RefreshTotals()
        ' Fields are reset to 0.00 first because Compute on an empty table gives DBNull and is
        ' skipped below.
        TextBoxDifference.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True)

        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then

            Dim TotalDebit, TotalCredit As Double

            ' Sums every line's column; with debit 1,200 and credit 1,500 the difference is -300,
            ' shown as (300.00) since FormatNumber is told to use parentheses for negatives and a
            ' leading digit.
            TotalDebit = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            TotalCredit = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")

            TextBoxTotalDebit.Text = FormatNumber(TotalDebit, 2, TriState.True, TriState.True)
            TextBoxTotalCredit.Text = FormatNumber(TotalCredit, 2, TriState.True, TriState.True)
            TextBoxDifference.Text = FormatNumber(TotalDebit - TotalCredit, 2, TriState.True, TriState.True)
        End If
    End Sub


    Private Sub UpdateChecks()
        If gbAdminStatus Or AddRight = True Then
            If IDTran = 0 Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then

                Exit Sub
            End If

            ' The current line must exist, have credit above 0 and carry a client before its check
            ' fields are written.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0 Then
                MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            Dim client_name, idcheck As String
            Dim checkno, check_in As String
            Dim checkamount As Double

            client_name = Nothing
            checkno = Nothing
            checkamount = 0

            check_in = Nothing
            idcheck = Nothing
            Dim idclient As String = Nothing

            Dim row As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            ' A line without a client ends here with a message and no changes to the row.
            If IsDBNull(row("idclient")) Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub

            ElseIf idclient = Nothing Then
                idclient = row("idclient")
            ElseIf Not idclient = row("idclient") Then
                MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' Reads the client name from the same current line that receives the check fields
            ' below.
            client_name = row("account_name")
            row("check_in") = check_in

            row = Nothing


            Dim row1 As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            row1("idcheck") = idcheck
            row1 = Nothing

            ' Totals are recalculated after the line's check fields are set.
            RefreshTotals()
        End If
    End Sub

End Class
