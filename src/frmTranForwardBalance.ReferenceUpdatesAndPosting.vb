' Handles the detail lines of a forward-balance transaction on this form: linking a line to a
' receivable register entry or a posted loan release, adding blank lines, posting, and cancelling.
' Every editing routine first passes the same gates: admin status or add right, a saved
' transaction (IDTran not 0), and not yet posted. It then edits the row at
' myBindingSourceTranDet's position and saves it through myAdapterTranDet. The linking routines
' save, read the line id, call a link routine, then save again. Posting and cancelling set the
' header checkboxes, save the Tran, TranDet and Exp adapters, then call RefreshTotals and
' UpdateReadOnlyStatus so the grid locks.
Option Explicit On
Imports MySql.Data.MySqlClient

Partial Public Class frmTranForwardBalance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts on the detail line at the binding source's position. It needs a line with a credit
    ''' above zero and a client, then writes that line's check_in and idcheck fields and recomputes
    ''' totals through RefreshTotals.
    ''' </summary>
    Private Sub UpdateChecks()
        'check in

        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        ' An empty detail table is reported and stops here, before Rows(Position) below is read.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' A credit of zero or less stops here, so only a line with a positive credit gets its
        ' check fields written.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim iclient_ref As String = Nothing
        Dim account_name_ref As String = Nothing
        Dim total_amount As Double = 0
        Dim check_in_ref As String = Nothing
        Dim idcheck_byVal As String = Nothing

        Dim idcheck_in As String = Nothing


        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())
            ' A line without a client stops before any field is written.
            If IsDBNull(.Item("idclient")) Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If iclient_ref = Nothing Then
                iclient_ref = .Item("idclient")
            Else
                If Not iclient_ref = .Item("idclient") Then
                    MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If
            account_name_ref = .Item("account_name")
            .Item("check_in") = check_in_ref

        End With

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())
            .Item("idcheck") = idcheck_byVal
        End With


        RefreshTotals()

    End Sub
    ''' <summary>
    ''' Takes the id returned by a search of checked-in balances. In VB a string compared to Nothing
    ''' also matches an empty string, so both leave at once; any other id only triggers
    ''' RefreshTotals.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)

        'result of multiple search checked-in balance
        If idcheck_in = Nothing Then
            Exit Sub
        End If


        RefreshTotals()

    End Sub

    ''' <summary>
    ''' Ties the current line to a receivable register entry chosen in fSelectAccountRegister.
    ''' Besides the usual gates, the line must be unassigned: no idcheck, doc_num_ar, doc_num_loan
    ''' or gl4_code. If any of these is set, the line is left as it is. On OK, the document,
    ''' account, client and gl4 fields are copied in and the line is saved. Its idtrandet is then
    ''' linked to the register entry through TrandetAccountAdd, and focus moves to the credit cell.
    ''' </summary>
    Private Sub UpdateAccountReference()
        'account receivables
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

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' A line already holding a check, receivable, loan or GL reference is not overwritten;
            ' each of these four checks ends the routine quietly.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())("idcheck")) Then
                Exit Sub
            End If
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then
                Exit Sub
            End If
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then
                Exit Sub
            End If


            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then
                Exit Sub
            End If


            ' Nothing changes unless the dialog returns OK; cancelling it leaves the line
            ' untouched.
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then


                Dim newrow As DataGridViewRow
                newrow = dgvTranDet.CurrentRow

                'delete prev release
                If Not IsDBNull(newrow.Cells("doc_num_loan").Value) Then
                    ' Any loan link held by this line is removed through TrandetLoanDelete, keyed
                    ' on the line's idtrandet, before the receivable fields replace it.
                    Call TrandetLoanDelete(newrow.Cells("idtrandet").Value)
                    newrow.Cells("doc_num_loan").Value = Nothing
                End If

                newrow.Cells("idtran1").Value = IDTran
                newrow.Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                newrow.Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                newrow.Cells("idclient").Value = fSelectAccountRegister.idclient_return
                newrow.Cells("client_code").Value = fSelectAccountRegister.client_code_return
                newrow.Cells("account_name").Value = fSelectAccountRegister.client_name_return
                newrow.Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                newrow.Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return
                ' idcheck is set to DBNull, the value the idcheck gate above tests for, so the
                ' line still counts as having no check reference.
                newrow.Cells("idcheck").Value = DBNull.Value
                newrow.Cells("doc_num_loan").Value = Nothing
                ' The row is saved before GetLastID is read so that the database has assigned the
                ' new line's id; the id is then linked to the chosen account register entry and
                ' written back with a second save. A line saved before keeps its own idtrandet.
                Dim isNewLine As Boolean = IsDBNull(newrow.Cells("idtrandet").Value)
                ' EndEdit commits the grid's pending edit into the DataRow, so the adapter's
                ' Update sends the values just set.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                'update id
                Dim idtrandet As String = If(isNewLine, GetLastID(), newrow.Cells("idtrandet").Value.ToString)
                ' The string id is compared numerically, so a result of "0" skips the register
                ' link; the id is still written into the row below.
                If idtrandet <> 0 Then
                    Call TrandetAccountAdd(idtrandet, fSelectAccountRegister.idaccount_register_return)
                End If
                newrow.Cells("idtrandet").Value = idtrandet
                ' The second save stores the idtrandet just written into the row.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                newrow = Nothing

                ' Focus moves to the credit cell so the amount can be typed right after the
                ' account is chosen.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Links the current unassigned line to a posted loan release chosen in
    ''' fSelectLoanPostedRelease and zeroes its debit and credit. GetLoanInterest_ServiceFee may
    ''' return an interest code, a service-fee code or both. For each, one more line is appended
    ''' carrying the same loan document and client. Each line made here is saved and then tied to
    ''' the loan through TrandetLoanAdd. At the end, the position returns to the release line and
    ''' focus goes to its debit cell.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Using MyDTab As New DataTable, MyDa As New MySqlDataAdapter, MyCmd As New MySqlCommand

            'loan data
            'release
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

                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    Exit Sub
                End If
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())("idcheck")) Then
                    Exit Sub
                End If
                If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then
                    Exit Sub
                End If
                If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then
                    Exit Sub
                End If


                If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then
                    Exit Sub
                End If

                If fSelectLoanPostedRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' rowcount is the grid's row count minus one, taken before any fee line is
                    ' added; the release line's id is written back only when the position equals
                    ' it.
                    Dim rowcount As Integer = dgvTranDet.Rows.Count - 1
                    ' loanPosition remembers the release line, because the MoveLast calls for the
                    ' fee lines shift the position; it is restored at the end.
                    Dim loanPosition As Integer = myBindingSourceTranDet.Position

                    With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())
                        ' An empty loan id ends the routine before any field is written, even
                        ' though the dialog returned OK.
                        If fSelectLoanPostedRelease.Idloan_return = Nothing Then
                            Exit Sub
                        End If
                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                        .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                        ' Debit and credit start at 0 for the user to fill in; PostTran removes
                        ' saved lines still at 0 on both sides.
                        .Item("debit") = 0
                        .Item("credit") = 0

                        Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        ' Same save-then-read order as for receivables: the line must be stored
                        ' before GetLastID can return its id for the loan link. A line saved before
                        ' keeps its own idtrandet: its save was an UPDATE and the last insert id is stale.
                        Dim idtrandet As String = If(isNewLine, GetLastID(), .Item("idtrandet").ToString)
                        If idtrandet <> 0 Then
                            Call TrandetLoanAdd(idtrandet, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        ' With 5 grid rows, rowcount is 4, so the id is written here only when the
                        ' release line sits at position 4.
                        If rowcount = myBindingSourceTranDet.Position Then
                            .Item("idtrandet") = idtrandet
                        End If

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With


                    'get interest and service fee
                    'add only for release from client on account
                    'release from loan reference
                    Dim clientID As String = ""
                    ' clientID is filled from the loan's Idgl4_return, so the interest and fee
                    ' lookup is keyed on that GL id.
                    clientID = fSelectLoanPostedRelease.Idgl4_return

                    Dim l_items As LOAN_PAYMENTS_ITEMS
                    l_items = Nothing
                    l_items = GetLoanInterest_ServiceFee(clientID)

                    Dim newrow2 As DataRow
                    ' An interest line is added only when the lookup returns a non-empty interest
                    ' code.
                    If l_items.Interest_code <> "" Then

                        ' The interest line takes the loan's document and client but the interest
                        ' GL id, code and name, with zero amounts.
                        newrow2 = myDataSetTranDet.Tables(0).NewRow


                        newrow2("idtran") = IDTran
                        newrow2("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        newrow2("idgl4") = l_items.Interest_id
                        newrow2("idclient") = fSelectLoanPostedRelease.Idclient_return
                        newrow2("client_code") = fSelectLoanPostedRelease.client_code_return
                        newrow2("account_name") = fSelectLoanPostedRelease.client_name_return
                        newrow2("gl4_code") = l_items.Interest_code
                        newrow2("gl4_name") = l_items.Interest_name
                        newrow2("debit") = 0
                        newrow2("credit") = 0
                        myDataSetTranDet.Tables(0).Rows.Add(newrow2)
                        myBindingSourceTranDet.EndEdit()
                        ' Saving the added row lets the database assign its id before GetLastID
                        ' reads it below.
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        ' The id GetLastID returns after the Update above goes into the row just
                        ' added (a sorted or searched grid's last position may be another row).
                        myBindingSourceTranDet.MoveLast()

                        With newrow2
                            Dim idtrandet As String = GetLastID()
                            If idtrandet <> 0 Then
                                Call TrandetLoanAdd(idtrandet, fSelectLoanPostedRelease.Idloan_return)

                            End If
                            ' The id read just after the insert is stored in the new row, and the
                            ' save below writes it back.
                            .Item("idtrandet") = idtrandet

                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End With
                    End If

                    ' A service-fee line goes through the same steps as the interest line, when a
                    ' fee code is returned.
                    If l_items.Service_Fee_code <> "" Then


                        newrow2 = myDataSetTranDet.Tables(0).NewRow
                        newrow2 = myDataSetTranDet.Tables(0).NewRow


                        newrow2("idtran") = IDTran
                        newrow2("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        newrow2("idgl4") = l_items.Service_Fee_id
                        newrow2("idclient") = fSelectLoanPostedRelease.Idclient_return
                        newrow2("client_code") = fSelectLoanPostedRelease.client_code_return
                        newrow2("account_name") = fSelectLoanPostedRelease.client_name_return
                        newrow2("gl4_code") = l_items.Service_Fee_code
                        newrow2("gl4_name") = l_items.Service_Fee_name
                        newrow2("debit") = 0
                        newrow2("credit") = 0
                        myDataSetTranDet.Tables(0).Rows.Add(newrow2)
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        myBindingSourceTranDet.MoveLast()

                        With newrow2
                            Dim idtrandet As String = GetLastID()
                            If idtrandet <> 0 Then
                                Call TrandetLoanAdd(idtrandet, fSelectLoanPostedRelease.Idloan_return)

                            End If
                            .Item("idtrandet") = idtrandet

                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End With
                    End If

                    ' Moving back to loanPosition puts the release line under the cursor again.
                    myBindingSourceTranDet.Position = loanPosition
                    ' Focus lands on the release line's debit cell so its amount can be entered
                    ' next.
                    dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)


                End If


            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End Using
    End Sub
    ''' <summary>
    ''' Appends a blank detail line with the transaction id and zero debit and credit, then puts the
    ''' cursor in its doc_num_loan cell. If lines exist, the routine first moves to the last one and
    ''' stops if that line has no idgl4. A last line still without an account therefore blocks a
    ''' second blank line.
    ''' </summary>
    Private Sub AddTrandetItem()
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

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull((myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position())("idgl4"))) Then
                    Exit Sub
                End If
            End If

            Dim newrow As DataRow = myDataSetTranDet.Tables(0).NewRow
            newrow("idtran") = IDTran
            newrow("debit") = "0"
            newrow("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(newrow)
            ' MoveLast puts the binding source on the new row, so the grid's current row is that
            ' row when the cell is set below.
            myBindingSourceTranDet.MoveLast()

            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves pending detail edits and asks for confirmation. Saved lines with both debit and credit
    ''' at 0 are removed, then the document is marked posted and all three tables are saved. On a
    ''' cancelled document, every grid debit and credit is set to 0 before that save. It ends by
    ''' refreshing totals, locking fields, and writing a "POSTED" audit entry. The Finally block
    ''' resets status text, cursor and focus on every path.
    ''' </summary>
    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If


            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If ((myDataSetTranDet.Tables(0).Rows.Count <= 0)) Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' HasChanges covers the whole detail data set; unsaved edits go to the database before
            ' the user is asked to confirm.
            If (myDataSetTranDet.HasChanges) Then
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

            Dim errflag As Integer = 0


            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                MDIParent1.StatusInitial.Text = "Posting transaction..."
                Cursor = Cursors.WaitCursor
                Application.DoEvents()
                'check
                Dim error_msg() As DataRow
                ' The filter picks lines with no amount on either side.
                error_msg = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")

                If error_msg.Count > 0 Then
                    Dim error_rowID As String
                    Dim error_rowIndex As Integer
                    For i As Integer = 0 To error_msg.Count - 1
                        ' Rows with no idtrandet are skipped. Find returns -1 when no row matches,
                        ' and the index check below then avoids RemoveAt.
                        If IsDBNull(error_msg(i).Item("idtrandet")) Then Continue For
                        error_rowID = error_msg(i).Item("idtrandet")
                        error_rowIndex = myBindingSourceTranDet.Find("idtrandet", error_rowID)
                        If error_rowIndex >= 0 Then
                            myBindingSourceTranDet.RemoveAt(error_rowIndex)
                        End If
                    Next

                    myBindingSourceTranDet.EndEdit()
                    ' The Update sends the removals made through the binding source to the
                    ' database.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End If

                'return to work
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                    ' If every line was removed as empty, the routine stops before the document is
                    ' marked posted.
                    MsgBox("Nothing to Post", MsgBoxStyle.Exclamation, Me.Text)

                    Exit Sub
                End If

                Dim tran_debit As Double = 0
                Dim tran_credit As Double = 0

                tran_debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                tran_credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                ' Setting Checked in code does not raise the Click event, so PostTran is not
                ' entered again through CheckBoxPosted_Click.
                CheckBoxPosted.Checked = True

                ' A cancelled document is posted with every grid line's amounts set to 0.
                If CheckBoxCancelled.Checked = True Then
                    With dgvTranDet
                        If .RowCount > 0 Then
                            For count As Integer = 0 To (.RowCount - 1)
                                .Rows(count).Cells("debit").Value = 0
                                .Rows(count).Cells("credit").Value = 0
                            Next
                        End If
                    End With
                End If

                ' All three binding sources end their edits before any adapter runs, so each
                ' Update sends the final values of its table.
                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceExp.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))


                RefreshTotals()
                ' With Posted now checked, UpdateReadOnlyStatus makes the amount columns and
                ' explanation box read-only.
                UpdateReadOnlyStatus()

                'audit trail
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                ' The audit text is "#" plus the document number, then " / " and the document date
                ' formatted yyyy-MM-dd.
                audit_reference = "#" + TextBoxDocNum.Text
                audit_activity = "POSTED"
                audit_str = audit_reference & " / " & audit_doc_date
                Call Add_Audit_Trail(audit_activity, "FB", audit_str)

                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, including a declined confirmation or an exception.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()

        End Try

    End Sub
    ''' <summary>
    ''' A click on the Posted box runs PostTran, whose own checks decide whether anything is done.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub
    ''' <summary>
    ''' Sets editability and colours from the two checkboxes. When posted, the Posted label turns
    ''' green and the debit, credit and check_in columns and the explanation box become read-only.
    ''' When not posted, debit and credit are editable only with admin status or add right. The
    ''' cancelled label is red whenever Cancelled is checked.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        'format colors
        Try
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
            Else
                CheckBoxPosted.ForeColor = Color.Black

                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False

                End If
                ' The explanation box is editable only when it already holds text; an empty box
                ' stays read-only.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True

                End If
            End If

            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.Black
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub CheckBoxCancelled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click

        CancelTran()

    End Sub
    ''' <summary>
    ''' Needs admin status; add right alone is not enough. It toggles the cancelled state after
    ''' Compare_SystemDate_DocDate runs on the document date, and any exception from these steps
    ''' ends in the Catch. Un-cancelling saves only the Tran table. Cancelling sets both Cancelled
    ''' and Posted, saves all three tables and refreshes totals.
    ''' </summary>
    Private Sub CancelTran()
        If gbAdminStatus = False Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        Try
            'check if date is within the month, or previous month
            Compare_SystemDate_DocDate((DateTimePickerDocDate.Value))


            ' Un-cancelling only clears Cancelled; Posted stays checked, so UpdateReadOnlyStatus
            ' keeps the grid read-only.
            If CheckBoxCancelled.Checked = True Then
                'uncancel

                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()
                End If

            Else
                'cancel
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    ' Cancelling also marks the document posted, so it locks like a posted one;
                    ' detail amounts are not zeroed in this routine.
                    CheckBoxPosted.Checked = True

                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    RefreshTotals()
                    UpdateReadOnlyStatus()

                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is restored on every path, including a No answer.
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
