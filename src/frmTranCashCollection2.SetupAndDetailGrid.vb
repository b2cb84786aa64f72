' Holds the data plumbing and main event handlers of a cash collection entry form backed by MySQL.
' Each data area (document header, detail lines, checks, explanation, users, other cash, used
' document numbers) gets its own adapter, dataset and binding source. Changing the document
' number, or refreshing, first calls CheckforChanges to offer a save of pending edits, and then
' reloads the header. The detail, check and explanation tables are then reloaded using the
' header's id, kept in IDTran. Detail grid edits keep debit and credit mutually exclusive and
' update linked checks. Editing is blocked when the document is marked posted or when the user has
' neither admin status nor AddRight.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are fetched from Tables(0) by the binding source's Position throughout this class,
    ''' which matches the right row only while the binding source is not sorted or filtered.
    ''' </summary>
    Private myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    Private myAdapterOtherCash As New MySqlDataAdapter
    Private myDataSetOtherCash As New DataSet
    Private myBindingSourceOtherCash As New BindingSource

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

    Public DocType_ID As String = ""
    Public CollectorID As Integer = 0

    Public Client_INFO As New ModuleStructures.CLIENT_INFO
    ''' <summary>
    ''' Id of the loaded header row, or 0 when none is loaded. RefreshData and
    ''' TextBoxDocNumID_TextChanged set it. btnAddExp refuses to run while it is 0, and it is
    ''' stamped on new explanation rows.
    ''' </summary>
    Dim IDTran As Integer = 0

    ''' <summary>
    ''' Set by CheckforChanges when the user chose to save and the save did not succeed.
    ''' </summary>
    Private SaveFailed As Boolean = False

    ''' <summary>
    ''' The lookup forms are created once with this form and reused for every lookup.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister

    Dim fSelectClient As New frmSelectClient
    Dim fSelectGL As New frmSelectGL

    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch

    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fSelectStartingNumber As New frmSelectStartingNumber

    Dim fSelectCollector As New frmSelectCollector

    Dim fCOHInterface As New frmCOHInterface

    Dim fPrintingOR As New frmPrintingOR
    Dim fPrintingCustomOR As New frmPrintingCustomOR
    Dim fPrintingSetupOR As New frmPrintingSetup

    Dim fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' Together with the global gbAdminStatus, this gates the explanation, save and delete handlers
    ''' and the save prompt: when both are False, those return without acting.
    ''' </summary>
    Public AddRight As Boolean = False
    Public Collector_Change As Boolean = False

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Call ModuleDatagridview.Set_DataGridview_Properties(dgvTranDet, 5, False, False)


        ' The check grid gets the shared settings, and its columns are then built by hand below.
        Call ModuleDatagridview.Set_DataGridview_Properties(dgvCheck, 1, False, False)

        With dgvCheck
            With .Columns
                ' The DataPropertyName of each column must match a column returned by the check
                ' query, because binding fills cells by that name. Other code reads cells by the
                ' Name, for example btnAddExp reads "bankname", "branch" and "check_number".
                Dim DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
                Dim DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
                Dim DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
                Dim CalendarColumn4 As ModuleCalendarCell.CalendarColumn = New ModuleCalendarCell.CalendarColumn
                Dim DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
                Dim DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
                Dim DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
                Dim DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
                Dim DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
                Dim DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
                Dim DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
                Dim DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn() ' bank name
                Dim DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn() ' branch
                Dim DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn() ' type
                Dim DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn() ' Payor
                ' DataGridViewTextBoxColumn60
                DataGridViewTextBoxColumn60.DataPropertyName = "idcheck_in"
                ' Key and link columns are hidden rather than left out, so their values stay on
                ' each bound row while only readable fields show.
                DataGridViewTextBoxColumn60.HeaderText = "idcheck_in"
                DataGridViewTextBoxColumn60.Name = "idcheck_in"
                DataGridViewTextBoxColumn60.Visible = False
                ' DataGridViewTextBoxColumn1
                DataGridViewTextBoxColumn1.DataPropertyName = "idtran"
                DataGridViewTextBoxColumn1.HeaderText = "idtran"
                DataGridViewTextBoxColumn1.Name = "idtran"
                DataGridViewTextBoxColumn1.Visible = False
                ' DataGridViewTextBoxColumn2
                DataGridViewTextBoxColumn2.DataPropertyName = "check_number"
                DataGridViewTextBoxColumn2.HeaderText = "Chk #"
                DataGridViewTextBoxColumn2.Name = "check_number"
                DataGridViewTextBoxColumn2.Width = 80
                DataGridViewTextBoxColumn2.MaxInputLength = 16
                DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn2.ReadOnly = True
                ' CalendarColumn4
                CalendarColumn4.DataPropertyName = "check_date"
                CalendarColumn4.HeaderText = "Date"
                CalendarColumn4.Name = "check_date"
                CalendarColumn4.Width = 80
                CalendarColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                ' DataGridViewTextBoxColumn3
                DataGridViewTextBoxColumn3.DataPropertyName = "check_amount"
                DataGridViewTextBoxColumn3.HeaderText = "Amount"
                DataGridViewTextBoxColumn3.Name = "check_amount"
                DataGridViewTextBoxColumn3.Width = 100
                ' "n2" shows two decimals with group separators, so 1234.5 displays as 1,234.50
                ' under a culture that uses commas and periods.
                DataGridViewTextBoxColumn3.DefaultCellStyle.Format = "n2"
                DataGridViewTextBoxColumn3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
                DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn3.ReadOnly = True
                ' DataGridViewTextBoxColumn4
                DataGridViewTextBoxColumn4.DataPropertyName = "idbank"
                DataGridViewTextBoxColumn4.HeaderText = "idbank"
                DataGridViewTextBoxColumn4.Name = "idbank"
                DataGridViewTextBoxColumn4.Visible = False
                ' DataGridViewTextBoxColumn5
                DataGridViewTextBoxColumn5.DataPropertyName = "idbank_branch"
                DataGridViewTextBoxColumn5.HeaderText = "idbank_branch"
                DataGridViewTextBoxColumn5.Name = "idbank_branch"
                DataGridViewTextBoxColumn5.Visible = False
                ' DataGridViewTextBoxColumn6
                DataGridViewTextBoxColumn6.DataPropertyName = "idclient"
                DataGridViewTextBoxColumn6.HeaderText = "idclient"
                DataGridViewTextBoxColumn6.Name = "idclient"
                DataGridViewTextBoxColumn6.Visible = False
                ' DataGridViewTextBoxColumn7
                DataGridViewTextBoxColumn7.DataPropertyName = "payee"
                DataGridViewTextBoxColumn7.HeaderText = "Payee"
                DataGridViewTextBoxColumn7.Name = "payee"
                DataGridViewTextBoxColumn7.Width = 100
                DataGridViewTextBoxColumn7.MaxInputLength = 25
                DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn7.ReadOnly = True
                ' DataGridViewTextBoxColumn8
                DataGridViewTextBoxColumn8.DataPropertyName = "date_cleared"
                DataGridViewTextBoxColumn8.HeaderText = "date_cleared"
                DataGridViewTextBoxColumn8.Name = "date_cleared"
                DataGridViewTextBoxColumn8.Visible = False
                ' DataGridViewTextBoxColumn9
                DataGridViewTextBoxColumn9.DataPropertyName = "deposited"
                DataGridViewTextBoxColumn9.HeaderText = "deposited"
                DataGridViewTextBoxColumn9.Name = "deposited"
                DataGridViewTextBoxColumn9.Visible = False
                ' DataGridViewTextBoxColumn10
                DataGridViewTextBoxColumn10.DataPropertyName = "bankname"
                DataGridViewTextBoxColumn10.HeaderText = "Bank"
                DataGridViewTextBoxColumn10.Name = "bankname"
                DataGridViewTextBoxColumn10.Width = 100
                DataGridViewTextBoxColumn10.MaxInputLength = 25
                DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn10.ReadOnly = True

                DataGridViewTextBoxColumn11.DataPropertyName = "branch"
                DataGridViewTextBoxColumn11.HeaderText = "Branch"
                DataGridViewTextBoxColumn11.Name = "branch"
                DataGridViewTextBoxColumn11.Width = 100
                DataGridViewTextBoxColumn11.MaxInputLength = 25
                DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn11.ReadOnly = True

                DataGridViewTextBoxColumn12.DataPropertyName = "check_type"
                DataGridViewTextBoxColumn12.HeaderText = "Type"
                DataGridViewTextBoxColumn12.Name = "check_type"
                DataGridViewTextBoxColumn12.Width = 50
                DataGridViewTextBoxColumn12.MaxInputLength = 25
                DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn12.ReadOnly = True

                DataGridViewTextBoxColumn13.DataPropertyName = "account_name"
                DataGridViewTextBoxColumn13.HeaderText = "Payor"
                DataGridViewTextBoxColumn13.Name = "account_name"
                DataGridViewTextBoxColumn13.Width = 100
                DataGridViewTextBoxColumn13.MaxInputLength = 25
                DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                DataGridViewTextBoxColumn13.ReadOnly = True
                ' Fill lets Payor take whatever width the fixed-width columns leave over.
                DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill

                ' The order in which columns are added sets the on-screen order: Chk #, Date,
                ' Bank, Branch, Payor, Payee, Type, Amount.
                .Add(DataGridViewTextBoxColumn2)
                .Add(CalendarColumn4)
                .Add(DataGridViewTextBoxColumn10)
                .Add(DataGridViewTextBoxColumn11)
                .Add(DataGridViewTextBoxColumn13)
                .Add(DataGridViewTextBoxColumn7)
                .Add(DataGridViewTextBoxColumn12)
                .Add(DataGridViewTextBoxColumn3)

                ' Hidden key columns go after the visible ones so they do not affect the visible
                ' layout.
                .Add(DataGridViewTextBoxColumn60)
                .Add(DataGridViewTextBoxColumn1)
                .Add(DataGridViewTextBoxColumn4)
                .Add(DataGridViewTextBoxColumn5)
                .Add(DataGridViewTextBoxColumn6)
                .Add(DataGridViewTextBoxColumn8)
                .Add(DataGridViewTextBoxColumn9)

            End With


        End With
    End Sub

    ''' <summary>
    ''' Replaces the document's explanation with a fresh row. When there is one saved row,
    ''' RemoveCurrent marks it Deleted and Update deletes it in the database and drops it from the
    ''' table, so Count becomes 0 and a new row is added. If the table still has rows after that,
    ''' only focus moves to the text box.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' With no header loaded there is no idtran for a new explanation row to carry.
            If IDTran = 0 Then GoTo out
            If CheckBoxPosted.Checked = True Then GoTo out

            If myDataSetExp.Tables(0).Rows.Count > 0 Then
                myBindingSourceExp.RemoveCurrent()
                myBindingSourceExp.EndEdit()
                myAdapterExp.Update(myDataSetExp.Tables(0))
            End If

            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                '///---add new item
                Dim ROW_ As DataRow = myDataSetExp.Tables(0).NewRow
                ' The new row stays pending in the dataset; CheckforChanges will see it through
                ' HasChanges and offer to save it.
                ROW_("idtran") = IDTran
                ROW_("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(ROW_)

                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()
                If dgvCheck.Rows.Count > 0 Then
                    ' Appending "" turns a DBNull or Nothing cell into an empty string, so the
                    ' text below builds without an exception.
                    Dim strBankcode As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
                    Dim strBranch As String = dgvCheck.Rows(0).Cells("branch").Value & ""
                    Dim strCheck_Number As String = dgvCheck.Rows(0).Cells("check_number").Value & ""
                    ' Only the first check row is used. For bank "ABC", branch "Main" and check
                    ' 1001, the result is "ABC-Main #1001".
                    TextBoxExplanation.Text = strBankcode & "-" & strBranch & " #" & strCheck_Number

                End If
            Else
                TextBoxExplanation.Focus()
            End If

out:
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Nothing is saved, and no message is shown, when the detail grid has no rows. Success is
    ''' reported only when SaveDataTable returns True.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If dgvTranDet.Rows.Count > 0 Then
                If SaveDataTable() = True Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            ' Messages are matched by substring in order, and the first match wins. A message
            ' containing both "Column" and "Duplicate" therefore gets the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            Exit Sub
        Finally
            ' Runs even after the Exit Sub in Catch, so focus always returns to the detail grid.
            dgvTranDet.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Reloads everything in order: users, other cash, header, then the child tables keyed by
    ''' IDTran. IDTran is reset to 0 first, so when the header query returns nothing, the children
    ''' are loaded for id 0.
    ''' </summary>
    Private Sub RefreshData()
        Try
            lblStatus.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            lblStatus.ForeColor = Color.Green
            ' DoEvents lets the status label and wait cursor repaint before the blocking loads
            ' start.
            Application.DoEvents()

            Call FillData_Users()
            Call FillData_OtherCash()
            Call FillData_Tran()
            IDTran = 0

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The idtran value is read as a string and converted back to Integer on
                ' assignment.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
            End If

            Call FillData_TranDet(IDTran)
            Call FillData_Check(IDTran)
            Call FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block restores the status, cursor and focus whether or not a load
            ' failed.
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try


    End Sub


    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Call AddNewDocument()

    End Sub

    ''' <summary>
    ''' Runs on every change to the document number. When the user chose to save and the save
    ''' failed, it stops before reloading, so the pending edits stay in the datasets.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            Call CheckforChanges()
            If SaveFailed = True Then Exit Sub
            lblStatus.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Call FillData_Tran()

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                Call FillData_TranDet(IDTran)
                Call FillData_Check(IDTran)
                Call FillData_Explanation(IDTran)
            Else
                IDTran = 0
                ' The child tables are cleared so the grids do not keep showing the previous
                ' document's lines when the new number matches no header.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetCheck.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            ' Totals and read-only state are recomputed for whichever document, or none, is now
            ' loaded.
            Call RefreshTotals()
            Call UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready."
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        ' Unsaved edits are offered for saving first, as when switching documents; the reload would drop them.
        Call CheckforChanges()
        If SaveFailed = True Then Exit Sub
        Call RefreshData()

    End Sub

    ''' <summary>
    ''' Keeps debit and credit exclusive on a detail line. Entering 500 in debit sets credit to 0,
    ''' while entering 0 in debit leaves credit unchanged. CellValidating rejects blank values, so
    ''' these comparisons normally see numbers.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim ROW_ As DataRow = myDataSetTranDet.Tables(0).Rows.Item(myBindingSourceTranDet.Position)
            Select Case Me.dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    If ROW_("debit") <> 0 Then
                        '//reset credit
                        ROW_("credit") = 0
                    End If
                Case "credit"
                    If ROW_("credit") <> 0 Then
                        '//reset debit
                        ROW_("debit") = 0
                    End If
                Case Else
            End Select

            ' For a line linked to a check, the check side is updated through UpdateChecksSearch.
            ' When the credit is 0 or less, the link is also removed.
            If IsDBNull(ROW_("idcheck")) = False Then
                Dim strIDcheck As String = Nothing
                strIDcheck = ROW_("idcheck")
                If strIDcheck IsNot Nothing Then
                    Dim dblCredit As Double = ROW_("credit")
                    If dblCredit > 0 Then
                        '/// update linked cr to checks
                        Call UpdateChecksSearch(strIDcheck)
                    Else
                        '//delink
                        Call UpdateChecksSearch(strIDcheck)
                        ' The link is cleared only after UpdateChecksSearch has been given the id,
                        ' since the id would be lost once the column is DBNull.
                        ROW_("idcheck") = DBNull.Value
                        ROW_("check_in") = DBNull.Value
                    End If
                End If
            Else
                '///---do this if nothing to update on the check.
                Call RefreshTotals()
            End If

            ROW_ = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only cells that are actually being edited are checked. Cancelling keeps the user in the cell
    ''' until a value is entered.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim DataGridViewcell1 As DataGridViewCell = Me.dgvTranDet(e.ColumnIndex, e.RowIndex)
            Dim strItem As String
            If DataGridViewcell1.IsInEditMode = True Then
                Dim Row_index As Integer = 0
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) = False Then Row_index = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                ' Trim makes an entry of only spaces count as empty.
                strItem = Trim(DataGridViewcell1.EditedFormattedValue)

                Select Case Me.dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If strItem = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If strItem = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a lookup by the selected cell. Code and name cells share one lookup for clients and
    ''' one for GL accounts. The same mapping is repeated for Enter in dgvTranDet_KeyDown, so both
    ''' places must change together when a lookup column is added.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim DGV_ActiveRow As DataGridViewRow = Me.dgvTranDet.CurrentRow
            If DGV_ActiveRow.Cells("doc_num_ar").Selected = True Then
                Call UpdateAccountReference()
            ElseIf DGV_ActiveRow.Cells("doc_num_loan").Selected = True Then
                Call UpdateLoanReference()
            ElseIf DGV_ActiveRow.Cells("client_code").Selected = True Then
                Call UpdateClient()
            ElseIf DGV_ActiveRow.Cells("account_name").Selected = True Then
                Call UpdateClient()
            ElseIf DGV_ActiveRow.Cells("gl4_code").Selected = True Then
                Call UpdateGL()
            ElseIf DGV_ActiveRow.Cells("gl4_name").Selected = True Then
                Call UpdateGL()
            ElseIf DGV_ActiveRow.Cells("check_in").Selected = True Then
                Call UpdateChecks()
            End If
            DGV_ActiveRow = Nothing
        End If
    End Sub

    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        ' The grid reuses one TextBox editing control across cells. The numeric-only key handler
        ' is therefore always removed before it is added back. Without the removal it would be
        ' attached again on every edit, and it would stay active on non-numeric columns.
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With dgvTranDet
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If

    End Sub

    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Dim iResult As Integer
        Select Case e.KeyCode
            ' SuppressKeyPress stops the grid from moving down a row after Enter starts a lookup.
            Case Keys.Enter
                Dim DGV_ActiveRow As DataGridViewRow = Me.dgvTranDet.CurrentRow
                If DGV_ActiveRow.Cells("doc_num_ar").Selected = True Then
                    Call UpdateAccountReference()
                ElseIf DGV_ActiveRow.Cells("doc_num_loan").Selected = True Then
                    Call UpdateLoanReference()
                ElseIf DGV_ActiveRow.Cells("client_code").Selected = True Then
                    Call UpdateClient()
                ElseIf DGV_ActiveRow.Cells("account_name").Selected = True Then
                    Call UpdateClient()
                ElseIf DGV_ActiveRow.Cells("gl4_code").Selected = True Then
                    Call UpdateGL()
                ElseIf DGV_ActiveRow.Cells("gl4_name").Selected = True Then
                    Call UpdateGL()
                ElseIf DGV_ActiveRow.Cells("check_in").Selected = True Then
                    Call UpdateChecks()
                End If
                DGV_ActiveRow = Nothing
                e.SuppressKeyPress = True
            ' Keys.Add is the numeric keypad plus key, which adds a detail line.
            Case Keys.Add
                Call AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down
                ' Count equal to Position + 1 means the cursor is on the last row; for example,
                ' Count 4 with Position 3 adds a new line.
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 Then
                    Call AddTrandetItem()
                End If
            ' Up on the last row drops that row when idtrandet is DBNull, meaning it was never
            ' saved. Rows already in the database are kept.
            Case Keys.Up
                If dgvTranDet.RowCount > 0 Then
                    iResult = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If iResult = myBindingSourceTranDet.Position Then
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) = True Then
                            myBindingSourceTranDet.RemoveCurrent()
                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                    End If
                End If
            Case Keys.F10
                Call UpdateLoanReference()

        End Select

    End Sub


    ''' <summary>
    ''' Sets SaveFailed for the callers that reload data. It returns with SaveFailed False when the
    ''' user has no rights or the document is posted, so those callers reload and any edits are
    ''' dropped. Answering No also leaves SaveFailed False.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            SaveFailed = False
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' EndEdit pushes pending cell edits into the datasets so that HasChanges below counts
            ' them. Only the header, detail, check and explanation datasets are checked.
            Me.myBindingSourceTran.EndEdit()
            Me.myBindingSourceTranDet.EndEdit()
            Me.myBindingSourceCheck.EndEdit()
            Me.myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges() = True Or myDataSetTran.HasChanges() = True _
                Or myDataSetTranDet.HasChanges() = True Or myDataSetCheck.HasChanges() = True Then
                Dim Msg As Integer = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                ' 6 is the Yes result of the message box.
                If Msg = 6 Then
                    SaveFailed = Not SaveDataTable()
                End If
            End If

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the current detail line and writes the deletion to the database at once. If the line
    ''' was linked to a check, the check is then updated and the check table is saved.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            Dim strIDcheck_in_ As String
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            Dim Msg As Integer = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If Msg = 6 Then
                strIDcheck_in_ = Nothing
                ' The check id is read before RemoveCurrent, because after the removal the binding
                ' position no longer points at this row.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) = False Then
                    strIDcheck_in_ = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                If strIDcheck_in_ IsNot Nothing Then
                    '//===== delink 
                    Call UpdateChecksSearch(strIDcheck_in_)
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                End If
                Call RefreshTotals()
                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
