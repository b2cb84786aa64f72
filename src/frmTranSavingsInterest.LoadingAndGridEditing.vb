' Loads and edits savings-interest journal documents, each made of a header row, detail lines in a
' grid and an optional explanation. On first show, the form resolves the document type and builds
' the adapters, then loads the list of used document numbers and the current document. After that,
' moving through the document-number list changes TextBoxDocNumID, and its TextChanged handler
' reloads the header, details and explanation. The module-level IDTran links the header to its
' detail and explanation queries, and edit actions are gated by admin status, AddRight and the
' posted flag.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranSavingsInterest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group of adapter, table, data set and binding source holds one query result. The fill
    ''' routines always clear the data set first, so Tables(0) is the latest result.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myTableTran As DataTable
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myTableTranDet As DataTable
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterExp As New MySqlDataAdapter
    Dim myTableExp As DataTable
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource

    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myTableUsers As DataTable
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource


    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource


    ''' <summary>
    ''' Kept as a string and converted with CInt when used as a query parameter, so it must hold a
    ''' number once the form has been shown.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    ''' <summary>
    ''' Key of the document currently shown, and 0 when no document row is loaded; the explanation
    ''' button refuses to add anything while it is 0.
    ''' </summary>
    Dim IDTran As Integer = 0


    ''' <summary>
    ''' Selection and helper forms are created once with the form and reused on each call.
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
    ''' Stays False until Load fills it, so non-admin users cannot edit until then.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Scratch values for the audit trail entry written after a document delete.
    ''' </summary>
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Edit rights are read once at load, so a change in the user's rights takes effect only when
    ''' the form is reopened.
    ''' </summary>
    Private Sub frmTranCashCollection_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-JOURNAL VOUCHER")
    End Sub

    ''' <summary>
    ''' Order matters here: the document type and adapters must exist before any fill, and the
    ''' used-number list must be filled before RefreshData because FillData_Tran reads its current
    ''' position.
    ''' </summary>
    Private Sub frmTranCashCollection_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            Windows.Forms.Application.DoEvents()
            DocType_ID = GetDocTypeID("SAVINGS INTEREST")
            myAdapterTran = CreateAdapterCommands_Tran()
            ' 10 * 60 gives a 600-second timeout, ten minutes, for the header and detail queries
            ' only.
            myAdapterTran.SelectCommand.CommandTimeout = 10 * 60
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterTranDet.SelectCommand.CommandTimeout = 10 * 60
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            FillData_DocNumUsed()
            RefreshData()


            ' Set before the bindings are added, so a bound document date replaces this default
            ' when a document is loaded.
            DateTimePickerDocDate.Value = gsSystemDate
            ' Once bound, each move in the document-number list changes this text and fires
            ' TextBoxDocNumID_TextChanged, which reloads the whole document.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            CheckBoxSummary.DataBindings.Add("Checked", myBindingSourceTran, "summary")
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

    ''' <summary>
    ''' Loads the header row for the document number selected in the used-number list. If that list
    ''' is empty or has no position, the number passed is Nothing.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            Dim doc_num_id As String = Nothing

            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    ' Indexing the table by the binding position assumes the binding source is
                    ' neither sorted nor filtered, so that both orders match.
                    doc_num_id = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If
            ' Clearing the tables first makes the fill create a new table, so Tables(0) below
            ' refers to fresh rows and not to rows appended to the old result.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = doc_num_id
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the detail lines of one document and rebinds the grid and its navigator to them. An id
    ''' of 0 is passed through unchanged when no header is loaded.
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
    ''' Loads the explanation rows for one document. btnAddExp_Click relies on an empty result here
    ''' to decide whether to create the placeholder row.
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
    ''' Fills the list of used document numbers that drives navigation. BindingNavigator_Tran is
    ''' attached to this list, not to the header source, so paging through it changes the shown
    ''' document.
    ''' </summary>
    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The document type is passed as DBNull and the used flag as True; the list is
            ' filtered only by what the query does with these values.
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' Moving to the last entry means the form opens on the last document number in the
            ' list.
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvTranDet)
    End Sub



    ''' <summary>
    ''' Admins skip the AddRight check. Everyone else needs AddRight, a loaded document (IDTran not
    ''' 0) and an unposted document.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' At most one explanation row is created. When one already exists, the button only
            ' moves focus to the text box.
            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim row As DataRow
                row = myDataSetExp.Tables(0).NewRow()
                row("idtran") = IDTran
                ' A placeholder text is put in the new row, so the user has text to overwrite once
                ' the box is made editable.
                row("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(row)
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
    ''' Reloads users and the header for the current document number, then the detail lines and
    ''' explanation keyed by the header's idtran. With no header row, IDTran is 0 and the detail and
    ''' explanation fills run with 0.
    ''' </summary>
    Private Sub RefreshData()
        Try
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Windows.Forms.Application.DoEvents()

            FillData_Users()
            FillData_Tran()

            IDTran = 0

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The string from ToString is converted back to Integer on assignment, so a
                ' non-numeric idtran would throw and be caught below.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If


            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The finally block restores the status text and cursor even when a fill fails.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    ''' <summary>
    ''' Fires whenever the bound document number changes. CheckforChanges runs first, so unsaved
    ''' edits to the previous document can be saved before the reload below overwrites the data
    ''' sets.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            CheckforChanges()

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Windows.Forms.Application.DoEvents()

            FillData_Tran()
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' Clearing rows instead of refilling empties the grid and explanation. This needs
                ' the tables already made by the first RefreshData in Shown.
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


    ''' <summary>
    ''' Keeps debit and credit exclusive on each line: for example, entering 500 as debit on a line
    ''' with credit 200 sets the credit to 0. Lines with a check get check handling; all other lines
    ''' recalculate totals.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim row As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    If Not row("debit") = 0 Then row("credit") = 0
                Case "credit"
                    If Not row("credit") = 0 Then row("debit") = 0
            End Select

            If Not IsDBNull(row("idcheck")) Then
                Dim idcheck As String = Nothing
                idcheck = row("idcheck")
                If Not idcheck Is Nothing Then
                    Dim credit As Double = row("credit")
                    ' A line that still has a positive credit keeps its check link. When the
                    ' credit becomes 0, the check link and check_in are cleared after
                    ' UpdateChecksSearch runs.
                    If credit > 0 Then
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        row("idcheck") = DBNull.Value
                        row("check_in") = DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for cells being edited. It blocks empty debit or credit values and amounts on
    ''' lines that have no stored idtrandet, which is treated as 0 when null. Setting e.Cancel keeps
    ''' the cell in edit mode.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim dc As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            If dc.IsInEditMode Then
                Dim idtrandet As Integer = 0
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")
                End If

                Dim outputs As String = Trim(dc.EditedFormattedValue)

                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If outputs = "" Then
                            MsgBox("Empty debit not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                        ' Both checks run, so an empty amount on an unsaved line shows two
                        ' messages.
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", vbInformation, Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If outputs = "" Then
                            MsgBox("Empty credit not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", vbInformation, Text)
                            e.Cancel = True
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a reference, loan, GL or client column opens the matching lookup. Check
    ''' lookup is reachable only through Enter in KeyDown.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If Not myDataSetTranDet.Tables(0).Rows.Count > 0 Then Exit Sub
        With dgvTranDet.CurrentRow
            If .Cells("doc_num_ar").Selected = True Then
                UpdateAccountReference()
            ElseIf .Cells("doc_num_loan").Selected = True Then
                UpdateLoanPreviousBalance()
            ElseIf .Cells("gl4_code").Selected = True Then
                UpdateGL()
            ElseIf .Cells("gl4_name").Selected = True Then
                UpdateGL()
            ElseIf .Cells("client_code").Selected = True Then
                UpdateClient()
            ElseIf .Cells("account_name").Selected = True Then
                UpdateClient()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells, so the handler is removed first to avoid
    ''' attaching it twice. It is then attached again only for debit and credit cells, which limits
    ''' them to decimal input.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = e.Control
                RemoveHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Gives keyboard shortcuts for the grid: Enter opens the lookup for the selected column, the
    ''' keypad plus key and Down on the last line add a line, Up on a blank last line removes it,
    ''' and F10 opens the loan lookup.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Try
            Dim row As Integer = 0
            Dim last_row As Integer = 0

            Select Case e.KeyCode
                Case Keys.Enter
                    With dgvTranDet.CurrentRow
                        If .Cells("doc_num_ar").Selected = True Then
                            UpdateAccountReference()
                        ElseIf .Cells("doc_num_loan").Selected = True Then
                            UpdateLoanPreviousBalance()
                        ElseIf .Cells("client_code").Selected = True Then
                            UpdateClient()
                        ElseIf .Cells("account_name").Selected = True Then
                            UpdateClient()
                        ElseIf .Cells("gl4_code").Selected = True Then
                            UpdateGL()
                        ElseIf .Cells("gl4_name").Selected = True Then
                            UpdateGL()
                        ElseIf .Cells("check_in").Selected = True Then
                            UpdateChecks()
                        End If
                    End With
                    ' Suppressing Enter stops the grid from moving to the next row after a lookup
                    ' is opened.
                    e.SuppressKeyPress = True

                Case Keys.Add
                    AddTrandetItem()
                    e.SuppressKeyPress = True

                Case Keys.Down
                    ' For an empty table last_row is -1. Any position other than -1 then fails the
                    ' test, so no line is added.
                    last_row = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If myBindingSourceTranDet.Position = last_row Then
                        AddTrandetItem()
                    End If

                Case Keys.Up
                    last_row = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If myBindingSourceTranDet.Position = last_row Then
                        ' Only a last line never saved (null idtrandet) is removed, which undoes a
                        ' line added by Down or plus without touching stored lines.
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
    ''' Offers to save pending edits. It does nothing for users without rights or for posted
    ''' documents. EndEdit on all three sources commits in-progress edits first; without that,
    ''' HasChanges would miss the value still being typed.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbInformation + vbYesNo, Text) = vbYes Then
                    SaveDocument()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current detail line and writes the change at once through the detail adapter, so
    ''' the delete is not left pending for SaveDocument.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", vbDefaultButton2 + vbYesNo + vbCritical, Text) = vbYes Then
                Dim idcheck As String = ""

                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                End If
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
                MsgBox("Delete successful.", vbInformation, Text)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current document header through the adapter, then removes its number from the
    ''' used-number list and reloads the data.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If Not myDataSetTran.Tables(0).Rows.Count > 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this DOCUMENT?", vbDefaultButton2 + vbYesNo + vbCritical, Text) = vbYes Then
                ' Audit values are read before the row is removed, because these controls are
                ' bound and would show another document afterwards.
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "DELETE"
                audit_str = audit_reference & " / " & audit_doc_date
                MDIParent1.StatusInitial.Text = "Deleting record. Please wait..."
                Windows.Forms.Application.DoEvents()

                Dim doc_num_id As String = TextBoxDocNumID.Text
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    ' Removing the used-number entry moves the list position, which through the
                    ' binding changes TextBoxDocNumID and reloads the next document.
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                ' RefreshData runs only while numbers remain, so deleting the last listed document
                ' leaves the form without a reload.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                Add_Audit_Trail(audit_activity, "JV", audit_str)
                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        ' Leaving the grid drops the first unsaved blank line (null idtrandet), so placeholder
        ' lines do not reach a save. Find returns -1 when no such line exists.
        Dim index As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If index >= 0 Then
            myBindingSourceTranDet.Position = index
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub
End Class
