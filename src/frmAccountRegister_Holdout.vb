''' <summary>
''' Lists the account register rows of the current project, filtered by client code, and lets users
''' add rows, pick the client, subsidiary account and payment mode through modal dialog forms,
''' delete rows and set a hold-out amount. Every change goes through one adapter, dataset and
''' binding source: grid edits are committed with EndEdit and sent with myAdapter.Update, usually
''' right after the edit. A new row is a row whose idaccount_register is still null. While one
''' exists, the form is in a "Cancel" mode that disables search, navigation and Add until
''' Save_Account stores it or btnClose discards it. A new row gets a document number from a pool on
''' its first save, and deleting or cancelling a row sets that number as unused again. Hold-out
''' amounts are capped at 200 unless Check_License_Key_WithdrawalIndividualHoldOut passes, and each
''' hold-out change is written to the audit trail.
''' </summary>
Public Class frmAccountRegister_Holdout
    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' Holds a single table. FillData clears it before each fill, so Tables(0) is always the latest
    ''' query result.
    ''' </summary>
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Loaded from the user's rights on form load. Together with gbAdminStatus it gates adding,
    ''' saving, deleting and setting hold-out.
    ''' </summary>
    Private AddRight As Boolean = False
    ''' <summary>
    ''' Passed to GetAvailableAccountDoc when Save_Account issues a document number to a new row.
    ''' </summary>
    Private DocType_ID As String = ""
    ''' <summary>
    ''' The picker forms are created once and reused. Each one is shown modally, and its *_return
    ''' properties are read only when it returns OK.
    ''' </summary>
    Private fSelectClient As New frmSelectClientNoClosed
    Private fSelectAccountSubsidiary As New frmSelectAccountSubsidiary
    Private fSelectModePayment As New frmSelectModePayment
    ''' <summary>
    ''' Set by the KeyPress handler and read by the TextChanged handler. When it is True,
    ''' reformatting is skipped so digits typed after the decimal point are not rewritten.
    ''' </summary>
    Private decimal_point As Boolean = False
    ''' <summary>
    ''' Cleared to an empty string once activation succeeds.
    ''' </summary>
    Private LimitString As String = " LIMIT 20"
    'Audit Trail
    Private audit_activity As String = ""
    Private audit_str As String = ""
    Private audit_doc_date As String = ""
    Private audit_reference As String = ""

    ''' <summary>
    ''' While a new row is pending, this button reads "Cancel". In that case it discards the pending
    ''' rows and gives back their document number instead of closing the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            If btnClose.Text = "Cancel" Then
                btnClose.Text = "Close"
                TextBoxSearch.Enabled = True
                BindingNavigator1.Enabled = True
                ButtonAdd.Enabled = True
                Dim iddoc_num As String = ""
                ' Find returns -1 when no row has a null id, so iddoc_num stays "" and
                ' Unused_AR_Document is still called, with an empty id.
                Dim i As Int32 = myBindingSource.Find("idaccount_register", DBNull.Value)
                If i >= 0 AndAlso Not IsDBNull(CType(myBindingSource(i), DataRowView)("iddoc_num")) Then
                    iddoc_num = CType(myBindingSource(i), DataRowView)("iddoc_num")
                End If
                'un-use doc_num
                If Not Unused_AR_Document(iddoc_num) Then MsgBox("Un-using document failed.", MsgBoxStyle.Exclamation, Me.Text)
                ' Find is re-run after each RemoveAt because removal shifts the positions. A
                ' failed un-use only shows a message, and the rows are removed anyway.
                i = myBindingSource.Find("idaccount_register", DBNull.Value)
                Do While i >= 0
                    myBindingSource.RemoveAt(i)
                    i = myBindingSource.Find("idaccount_register", DBNull.Value)
                Loop
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Sub New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(Me.DataGridView1)
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub


    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Down adds a row, Ctrl+S triggers the Save button, and the numeric-keypad divide key
        ' jumps to the search box.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Admins are never made read-only. A non-admin without the add right gets a read-only
        ' grid.
        DocType_ID = GetDocTypeID("ACCOUNT REGISTER")
        AddRight = GetAddRight(gsUserID, "TRANSACTION-ACCOUNT REGISTER")

        If Not gbAdminStatus Then
            If AddRight = True Then
            Else
                DataGridView1.ReadOnly = True
            End If
        End If
    End Sub

    Private Sub frmAccountRegister_Holdout_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        TextBoxSearch.Focus()
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The adapter is built and filled here rather than in Load. DoEvents lets the form
            ' paint first. With the search box empty, FillData(False) sends "" as the client code.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_AccountRegister()
            FillData(False)
            DataGridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database. When show_all is True, the search text is wrapped in %
    ''' wildcards, so "AB" becomes "%AB%". When it is False, the raw text is sent unchanged. The
    ''' grid and navigator are rebound on every call. The DisplayIndex settings need all ten named
    ''' columns in the result, otherwise the exception is caught and shown.
    ''' </summary>
    Private Sub FillData(ByVal show_all As Boolean)
        Try
            ' Clearing the tables makes Fill build a fresh "accountselect" table at index 0
            ' instead of merging rows into the old one.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID


            If show_all Then
                myAdapter.SelectCommand.Parameters("@client_code").Value = "%" & TextBoxSearch.Text & "%"
            Else
                myAdapter.SelectCommand.Parameters("@client_code").Value = TextBoxSearch.Text
            End If

            myAdapter.Fill(myDataSet, "accountselect")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

            With DataGridView1
                .Columns("client_code").DisplayIndex = 0
                .Columns("account_name").DisplayIndex = 1
                .Columns("gl4_name").DisplayIndex = 2
                .Columns("doc_num").DisplayIndex = 3
                .Columns("holdout").DisplayIndex = 4
                .Columns("sched_payment").DisplayIndex = 5
                .Columns("modepayment").DisplayIndex = 6
                .Columns("closed1").DisplayIndex = 7
                .Columns("posted").DisplayIndex = 8
                .Columns("date_created").DisplayIndex = 9
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only administrators can use this delete. The document number is read before the row
            ' is removed, because it cannot be read after.
            If Not gbAdminStatus Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Dim iddoc_num As String = ""
                If Not IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then
                    iddoc_num = DataGridView1.CurrentRow.Cells("iddoc_num").Value
                End If
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

                ' Runs only after Update succeeds. If Update throws, the document number stays
                ' used and the error is shown.
                Unused_AR_Document(iddoc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit push any edit still in progress into the dataset, so that
            ' HasChanges sees it.
            Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Saved successfully.", MsgBoxStyle.Information, Me.Text)
                Else
                    'normal exit
                End If
            Else
            End If
        Catch ex As Exception
            ' Errors are classified only by matching "Column" or "Duplicate" in the exception
            ' text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Saves in two passes. The first Update sends the pending changes, including a new row whose
    ''' local idaccount_register is still null. That null row is then given GetLastID's value, and a
    ''' second Update sends it. Returns True only when there were changes and no exception occurred.
    ''' An empty grid, no changes or an exception all give False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim ret As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges() Then
                    myAdapter.Update(myDataSet.Tables(0))
                    'get the last id
                    Dim i As Int32 = myBindingSource.Find("idaccount_register", DBNull.Value)
                    If i >= 0 Then
                        Dim last_id As String = GetLastID()
                        ' The binding-source index is used as the grid row index, which relies on
                        ' the grid showing rows in binding-source order.
                        DataGridView1.Rows(i).Cells("idaccount_register").Value = last_id
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If

                    ret = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return ret
    End Function
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Save_Account_Edited saves only rows that already have a document number. A new row is
        ' first saved through Save_Account, when its subsidiary is chosen.
        Save_Account_Edited()
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub
    ''' <summary>
    ''' Appends one new row with default values and puts the form into Cancel mode. It refuses when
    ''' the user lacks rights, or when the last row is still unsaved, which keeps at most one
    ''' pending row from this path.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub ' not dealers

            If myDataSet.Tables(0).Rows.Count > 0 Then
                myBindingSource.MoveLast()
                ' After MoveLast, Position is used as a DataTable row index, which assumes both
                ' are in the same order.
                If IsDBNull(myDataSet.Tables(0).Rows(myBindingSource.Position)("idaccount_register")) Then
                    'Do nothing save_account
                    Exit Sub
                End If
            End If

            Dim dr As DataRow
            dr = myDataSet.Tables(0).NewRow
            dr("idproject") = ProjectID
            dr("doc_date") = GetServerDate()
            dr("idgl4") = DBNull.Value
            dr("idclient") = DBNull.Value
            dr("idusers") = gsUserID
            dr("sched_payment") = 0
            dr("holdout") = 0
            ' The mode id and its display text are set as a pair. Change both together if the
            ' default mode changes.
            dr("idmodepayment") = 4
            dr("modepayment") = "MONTHLY"
            dr("forwarded") = False
            dr("closed") = False
            dr("posted") = True
            dr("date_created") = GetServerDate()
            dr("forward_balance") = 0
            myDataSet.Tables(0).Rows.Add(dr)

            myBindingSource.MoveLast()
            DataGridView1.Focus()
            ' Starting on client_code means Enter or a double-click opens the client picker first.
            DataGridView1.CurrentCell = DataGridView1.Item("client_code", DataGridView1.CurrentRow.Index)
            btnClose.Text = "Cancel"
            TextBoxSearch.Enabled = False
            BindingNavigator1.Enabled = False
            ButtonAdd.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For administrators only, a click on the closed1 column toggles the closed flag after a
    ''' Yes/No prompt and saves at once. Update also runs when the user answers No, in which case
    ''' there is nothing to send. The cell value is converted implicitly to Boolean, so a null value
    ''' throws and lands in the Catch.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            If DataGridView1.Rows.Count <= 0 Then Exit Sub
            If Not gbAdminStatus Then Exit Sub
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim column_name As String = DataGridView1.Columns(e.ColumnIndex).Name
            Select Case column_name
                Case "closed1"
                    With DataGridView1.CurrentRow
                        If Not .Cells("closed1").Value Then
                            If MsgBox("Do you want to CLOSE this item?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                                .Cells("closed1").Value = True
                                MsgBox("Item was closed.", MsgBoxStyle.Information, Me.Text)
                            End If
                        Else
                            If MsgBox("Do you want to UNCLOSE this item?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                                .Cells("closed1").Value = False
                                MsgBox("Item was unclosed.", MsgBoxStyle.Information, Me.Text)
                            End If
                        End If
                    End With
                    myBindingSource.EndEdit()
                    myAdapter.Update(myDataSet.Tables(0))
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.Rows.Count <= 0 Then Exit Sub
        With DataGridView1.CurrentRow
            ' Routes to the same pickers as Enter in the grid's KeyDown. Only Enter also handles
            ' sched_payment.
            If .Cells("account_name").Selected Or .Cells("client_code").Selected Then
                UpdateAccountName()
            ElseIf .Cells("gl4_name").Selected Then
                UpdateAccountSubsidiary()
            ElseIf .Cells("modepayment").Selected Then
                UpdateModePayment()
            End If
        End With
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        ' Refills on every keystroke. A blank or spaces-only box uses FillData(False), which sends
        ' the untrimmed text as an exact value.
        If Trim(TextBoxSearch.Text) <> "" Then
            FillData(True)
        Else
            FillData(False)
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen client's id, code and name into the current row and moves to gl4_name.
    ''' Nothing is saved here. The first save happens when the subsidiary is picked.
    ''' </summary>
    Private Sub UpdateAccountName()
        Try
            Dim DialogResult As DialogResult = fSelectClient.ShowDialog
            If DialogResult = Windows.Forms.DialogResult.OK Then
                With DataGridView1
                    .CurrentRow.Cells("idclient").Value = fSelectClient.Idclient_return
                    .CurrentRow.Cells("client_code").Value = fSelectClient.client_code_return
                    .CurrentRow.Cells("account_name").Value = fSelectClient.client_name_return
                    .CurrentCell = .CurrentRow.Cells("gl4_name")
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UpdateAccountSubsidiary()
        Try
            Dim DialogResult As DialogResult = fSelectAccountSubsidiary.ShowDialog
            If DialogResult = Windows.Forms.DialogResult.OK Then
                With DataGridView1
                    .CurrentRow.Cells("idgl4").Value = fSelectAccountSubsidiary.Idgl4_return
                    .CurrentRow.Cells("gl4_name").Value = fSelectAccountSubsidiary.gl4_name_return
                    .CurrentCell = .CurrentRow.Cells("sched_payment")
                End With
                ' For a new row this issues the document number and performs the first save, so
                ' the order is client, then subsidiary.
                Save_Account()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub UpdateModePayment()
        Try
            Dim DialogResult As DialogResult = fSelectModePayment.ShowDialog
            If DialogResult = Windows.Forms.DialogResult.OK Then
                With DataGridView1
                    .CurrentRow.Cells("idmodepayment").Value = fSelectModePayment.idmodepayment_return
                    .CurrentRow.Cells("modepayment").Value = fSelectModePayment.modepayment_return
                End With
                ' This does nothing when the row has no document number yet, so choosing a mode on
                ' an unsaved new row only changes the grid.
                Save_Account_Edited()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every edit typed into a cell is sent to the database as soon as the cell edit ends.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Try
            Validate()
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                ' Down on the last row appends a new row. On any other row, the grid moves
                ' normally.
                Dim i As Int32 = myDataSet.Tables(0).Rows.Count - 1
                If i = myBindingSource.Position Then
                    AddNewRecord()
                End If
            Case Keys.Up
                If DataGridView1.RowCount <= 0 Then Exit Sub
                Dim i As Int32 = myDataSet.Tables(0).Rows.Count - 1
                If i = myBindingSource.Position Then
                    ' Up on a last row whose idclient is null removes that row locally.
                    ' SuppressKeyPress stops the grid from also moving the selection. The
                    ' Cancel-mode controls are not reset here.
                    If IsDBNull(myDataSet.Tables(0).Rows(myBindingSource.Position)("idclient")) Then
                        myBindingSource.RemoveCurrent()
                        e.SuppressKeyPress = True
                        DataGridView1.Refresh()
                    End If
                End If
        End Select

        If e.KeyCode = Keys.Enter Then
            If DataGridView1.Rows.Count <= 0 Then Exit Sub
            With DataGridView1.CurrentRow
                If .Cells("account_name").Selected Or .Cells("client_code").Selected Then
                    UpdateAccountName()
                ElseIf .Cells("gl4_name").Selected Then
                    UpdateAccountSubsidiary()
                ElseIf .Cells("modepayment").Selected Then
                    UpdateModePayment()
                ' Enter on sched_payment saves the typed amount through Save_Account_Edited.
                ElseIf .Cells("sched_payment").Selected Then
                    Save_Account_Edited()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sets the doc_num row's used flag back to '0' so the number can be issued again. Returns True
    ''' when the statement ran without an exception, even if no row matched the id. It runs on the
    ''' shared connection myConn.
    ''' </summary>
    Private Function Unused_AR_Document(ByVal iddoc_num As String) As Boolean
        Unused_AR_Document = False
        Dim com As New MySql.Data.MySqlClient.MySqlCommand
        Try
            'Add available doc number
            com.Connection = myConn
            com.CommandText = "UPDATE doc_num SET used='0' WHERE iddoc_num=@iddoc_num "
            com.Parameters.AddWithValue("@iddoc_num", iddoc_num)
            com.ExecuteNonQuery()

            Unused_AR_Document = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            com.Dispose()
        End Try
    End Function

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    Private Sub F1Help()
        Try
            Dim frm As Form
            ' Brings an already open help window to the front instead of opening a second one.
            For Each frm In My.Forms.MDIParent1.MdiChildren
                If frm.Text = "How to Receive Collection" Then
                    frm.BringToFront()
                    Exit Sub
                End If
            Next

            Dim f As New frmHelp

            f.url_wp = System.Windows.Forms.Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            f.Text = "How to Receive Collection"
            f.MdiParent = My.Forms.MDIParent1
            f.Show()
            f.Focus()
            ' Both paths in the Try exit, so the code after it runs only when an exception was
            ' caught. It then brings any open "Collection Hot Keys" window forward.
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Dim frm2 As Form
        For Each frm2 In My.Forms.MDIParent1.MdiChildren
            If frm2.Text = "Collection Hot Keys" Then
                frm2.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same reuse-or-open pattern as F1Help, for the hot-keys page, with no exception handling.
    ''' </summary>
    Private Sub HotKeys()
        Dim frm As Form
        For Each frm In My.Forms.MDIParent1.MdiChildren
            If frm.Text = "Collection Hot Keys" Then
                frm.BringToFront()
                Exit Sub
            End If
        Next

        Dim f As New frmHelp

        f.url_wp = System.Windows.Forms.Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        f.Text = "Collection Hot Keys"
        f.MdiParent = My.Forms.MDIParent1
        f.Show()
        f.Focus()
        f.WebBrowser1.Focus()
    End Sub

    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ''' <summary>
    ''' Stores a new row. A client must be chosen first, a null sched_payment becomes "0.00", and a
    ''' row without a document number is given the next available one. If no document is available,
    ''' the row stays unsaved. After a successful SaveDataTable, the form leaves Cancel mode and
    ''' drops any rows whose id is still null.
    ''' </summary>
    Private Sub Save_Account()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub ' not dealers

            If DataGridView1.Rows.Count > 0 Then
                If IsDBNull(DataGridView1.CurrentRow.Cells("idclient").Value) Then
                    MsgBox("No Client. Please select and try again.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                If IsDBNull(DataGridView1.CurrentRow.Cells("sched_payment").Value) Then
                    DataGridView1.CurrentRow.Cells("sched_payment").Value = "0.00"
                End If
                If IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then
                    'issue doc num
                    Dim doc As New ACCOUNT_REGISTER_ITEMS
                    ' The issued document's id is read from the returned item's idaccount_register
                    ' member, and a Nothing value there means none is available.
                    doc = GetAvailableAccountDoc(DocType_ID)
                    If doc.idaccount_register Is Nothing Then
                        MsgBox("No available document. Please issue document.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    End If
                    DataGridView1.CurrentRow.Cells("iddoc_num").Value = doc.idaccount_register
                    DataGridView1.CurrentRow.Cells("doc_num").Value = doc.doc_num
                End If

                If Not SaveDataTable() Then Exit Sub

                btnClose.Text = "Close"
                TextBoxSearch.Enabled = True
                BindingNavigator1.Enabled = True
                ButtonAdd.Enabled = True
                ' SaveDataTable fills in the id of only the first null-id row, so any other
                ' pending rows are removed from the binding source here.
                Dim i As Int32 = myBindingSource.Find("idaccount_register", DBNull.Value)
                Do While i >= 0
                    myBindingSource.RemoveAt(i)
                    i = myBindingSource.Find("idaccount_register", DBNull.Value)
                Loop
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Saves edits to rows that already have a document number, and silently does nothing
    ''' otherwise. Cancel mode is cleared even when SaveDataTable returns False, for example when
    ''' there were no changes.
    ''' </summary>
    Private Sub Save_Account_Edited()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub ' not dealers

            If DataGridView1.Rows.Count > 0 Then
                If IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then
                    Exit Sub
                Else
                    If IsDBNull(DataGridView1.CurrentRow.Cells("sched_payment").Value) Then
                        DataGridView1.CurrentRow.Cells("sched_payment").Value = "0.00"
                    End If

                    If SaveDataTable() Then
                        MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                    End If

                    btnClose.Text = "Close"
                    TextBoxSearch.Enabled = True
                    BindingNavigator1.Enabled = True
                    ButtonAdd.Enabled = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If DataGridView1.Rows.Count <= 0 Then Exit Sub
            If Not (gbAdminStatus Or AddRight) Then Exit Sub ' not dealers

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                Dim doc_nums As New List(Of String)
                ' Rows are selectable in full only after CheckBoxMultiRowDelete switches to
                ' FullRowSelect. Otherwise SelectedRows can be empty, and just the current row is
                ' deleted.
                If DataGridView1.SelectedRows.Count > 0 Then
                    For Each row As DataGridViewRow In DataGridView1.SelectedRows
                        ' Document ids are collected before the rows disappear, and they are given
                        ' back only after Update succeeds.
                        If Not IsDBNull(row.Cells("iddoc_num").Value) Then doc_nums.Add(row.Cells("iddoc_num").Value & "")
                        DataGridView1.Rows.Remove(row)
                    Next
                Else
                    If Not IsDBNull(DataGridView1.CurrentRow.Cells("iddoc_num").Value) Then doc_nums.Add(DataGridView1.CurrentRow.Cells("iddoc_num").Value & "")
                    myBindingSource.RemoveCurrent()
                End If
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                For Each iddoc_num As String In doc_nums
                    Unused_AR_Document(iddoc_num)
                Next
            End If
        Catch ex As Exception
            ' On failure, the grid is reloaded from the database, which discards the local
            ' removals that Update did not store.
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
            If Trim(TextBoxSearch.Text) <> "" Then
                FillData(True)
            Else
                FillData(False)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub CheckBoxMultiRowDelete_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxMultiRowDelete.CheckedChanged
        If CheckBoxMultiRowDelete.Checked Then
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Else
            DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        End If
    End Sub


    Private Sub ButtonActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActivate.Click
        ' When the license check already passes, activation succeeds without a dialog. Otherwise
        ' an OK from the license dialog counts as success.
        Dim ActivateOK As Boolean = False
        If Not Check_License_Key_WithdrawalIndividualHoldOut() Then
            Dim frm_license As New frmLicensekeyWithdrawalIndividualHoldOut
            If frm_license.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ActivateOK = True
            Else
                MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation, Nothing)
            End If
            frm_license.Dispose()
        Else
            ActivateOK = True
        End If
        If ActivateOK Then
            LimitString = ""
            MsgBox("Successfully Activated. Thank you.", MsgBoxStyle.Information, Nothing)
        End If
    End Sub

    Private Sub TextBoxHoldOutAmount_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxHoldOutAmount.KeyPress
        Try
            ' Allows digits, backspace (8) and the period (46). Any other key is blanked.
            If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) = 46 Then
                'check if already contains a decimal point
                If InStr(TextBoxHoldOutAmount.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If

                'Check if more than 3 digits after the decimal point
                If TextBoxHoldOutAmount.Text.Length > 2 Then
                    TextBoxHoldOutAmount.SelectionStart = TextBoxHoldOutAmount.Text.Length - 2 'start the selection after the (x-2)rd position
                    TextBoxHoldOutAmount.SelectionLength = 2 'allows you to eventually enter 3 digits if you move from that position (like overwriting)
                End If
            End If

            ' InStr gives the 1-based position of ".", or 0 when there is none. With "1,234.00",
            ' the point is at 6. A caret at 3 gives False, while a caret at 7 gives True. Without
            ' a point, the caret is never below 0, so the result is always True and TextChanged
            ' does not reformat.
            Dim selection_start As Int32 = InStr(TextBoxHoldOutAmount.Text, ".", CompareMethod.Text)
            Dim position_caret As Int32 = TextBoxHoldOutAmount.SelectionStart
            If position_caret < selection_start Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxHoldOutAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxHoldOutAmount.TextChanged
        Try
            ' Reformats only while the caret is before the point. Typing 1 in front of "234.00"
            ' gives "1234.00", which is shown as "1,234.00" with the caret at 8 - 3 = 5, just
            ' before the point.
            If Len(TextBoxHoldOutAmount.Text) > 0 And Not decimal_point Then
                With TextBoxHoldOutAmount
                    Dim digit As Int32 = 2
                    .Text = FormatNumber(CDbl(.Text), digit, TriState.True, TriState.True, TriState.UseDefault)
                    .SelectionStart = .Text.Length - (digit + 1)
                    .SelectionLength = 0
                End With
            End If
        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxHoldOutAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxHoldOutAmount.Validating
        ' An empty box cancels validation, so focus stays in the box until it has a value.
        If TextBoxHoldOutAmount.Text = "" Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Sets the current row's hold-out, saves it and writes an audit entry. Without a valid
    ''' license, any amount above 200 is cut to 200. Entering 350 stores 200 and shows a message.
    ''' </summary>
    Private Sub ButtonSetHoldout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetHoldout.Click
        Try
            If DataGridView1.Rows.Count = 0 Then Exit Sub
            If Not (gbAdminStatus Or AddRight) Then Exit Sub ' not dealers
            If TextBoxHoldOutAmount.Text = "" Then Exit Sub

            Dim holdout_value As Double = CDbl(TextBoxHoldOutAmount.Text)
            If Not Check_License_Key_WithdrawalIndividualHoldOut() Then
                If holdout_value > 200 Then
                    holdout_value = 200
                    MsgBox("Maximum amount is limited to 200.00" & vbCrLf & "Please activate to remove the limit.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
            DataGridView1.CurrentRow.Cells("holdout").Value = holdout_value

            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))

            Dim client_code_value As String = DataGridView1.CurrentRow.Cells("client_code").Value & ""
            Dim client_name_value As String = DataGridView1.CurrentRow.Cells("account_name").Value & ""
            Dim holdout_str As String = FormatNumber(DataGridView1.CurrentRow.Cells("holdout").Value & "", 2)
            'Audit Trail
            audit_doc_date = Format(GetServerDate(), "yyyy-MM-dd")
            audit_reference = client_code_value & "-" & client_name_value
            audit_activity = "HOLD-OUT SET"
            ' The audit text takes the form "CODE-NAME SET TO ***200.00***", using the saved value
            ' formatted with two decimals.
            audit_str = audit_reference & " SET TO ***" & holdout_str & "***"
            Add_Audit_Trail(audit_activity, "ACCOUNT REGISTER", audit_str)

            MsgBox("You have set hold-out successfully.", MsgBoxStyle.Information, "Individual Hold-Out")

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
