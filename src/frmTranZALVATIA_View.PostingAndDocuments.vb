' Manages a transaction document on this form: creating its header with a reserved document
' number, adding detail lines and linking them to an account register, then saving, posting,
' cancelling and reversing those states. Each action checks the user's rights and the Posted and
' Cancelled check boxes, which hold the document state. It edits the in-memory data sets through
' their binding sources and then pushes the changes through the data adapters, header table first,
' then detail lines, then expenses. UpdateReadOnlyStatus runs after each state change so the grid
' and header controls lock or unlock to match. GetLastID is read right after an insert to learn
' the new key.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranZALVATIA_View
    Inherits System.Windows.Forms.Form

    'UPDATE CHECK SEACRH AFTER ITEM SELECTION
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        ' VB compares a String with Nothing as an empty string, so both a null and an empty id
        ' skip the refresh.
        If idcheck_in = Nothing Then
            Exit Sub
        End If
        RefreshTotals()
    End Sub


    ''' <summary>
    ''' Fills the current detail line from the account register picker and links the line to the
    ''' chosen register entry. It only works on an unposted document whose current line has no
    ''' check, AR document, loan document or GL code yet, so a line is filled once and never
    ''' overwritten here.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Try
            ' Rights gate used throughout: the action goes on only for an admin or a user with the
            ' add right.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If IDTran = Nothing Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' The position check reads the underlying table row at the binding source position,
            ' while the later checks read the grid's current row; both must point at the same line
            ' for the guards to agree.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) = False Then
                Exit Sub
            End If
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then
                Exit Sub
            End If
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then
                Exit Sub
            End If

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then
                Exit Sub
            End If

            ' On Cancel the line is left untouched; only OK copies the returned values into the
            ' row.
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    .Cells("idtran1").Value = IDTran
                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return
                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return
                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return
                    ' The check and loan references are cleared so the line carries only the
                    ' account register link.
                    .Cells("idcheck").Value = DBNull.Value
                    .Cells("doc_num_loan").Value = Nothing

                    ' The line is written first, before GetLastID is read. The value GetLastID
                    ' returns is stored in idtrandet and written by the second Update below. A line
                    ' saved before keeps its own idtrandet: its save was an UPDATE and the last
                    ' insert id is stale.
                    Dim isNewLine As Boolean = IsDBNull(.Cells("idtrandet").Value)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    Dim LastID As String = If(isNewLine, GetLastID(), .Cells("idtrandet").Value.ToString)
                    ' A zero id means no line key was found, and the register link is then not
                    ' written.
                    If LastID <> 0 Then
                        TrandetAccountAdd(LastID, fSelectAccountRegister.idaccount_register_return)
                    End If


                    .Cells("idtrandet").Value = LastID

                    ' The second save writes the idtrandet value set above back through the
                    ' adapter.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With

                ' The cursor is moved to the credit cell so the amount can be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Appends a blank detail line with zero debit and credit to the open, unposted document.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If IDTran = Nothing Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' Only one incomplete line may exist at a time: if the last line has no GL account
            ' yet, no new line is added.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                'goto last row
                myBindingSourceTranDet.MoveLast()
                'last row idgl4 is null . cant add another row
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idgl4")) = True Then
                    Exit Sub
                End If
            End If

            Dim myRow As DataRow
            myRow = myDataSetTranDet.Tables(0).NewRow
            myRow("idtran") = IDTran
            myRow("debit") = "0"
            myRow("credit") = "0"

            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            ' The new row is at the end of the binding source; moving there makes it the grid's
            ' current row before the focus is set to its loan document cell.
            myBindingSourceTranDet.MoveLast()
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles posting. The Posted check box state picks the branch: when it is set, an admin may
    ''' unpost after confirming; otherwise the lines are checked, cleaned and balanced before the
    ''' document is marked posted and all three tables are saved.
    ''' </summary>
    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then

                ' Unposting is for admins only, even though users with the add right may post.
                If gbAdminStatus = False Then
                    Exit Sub
                End If

                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False

                    myBindingSourceTran.EndEdit()
                    ' Unposting saves only the header; lines, loans and expenses are left as they
                    ' were.
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()
                Else
                    Exit Sub
                End If
            Else
                If IDTran = Nothing Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                Dim UnPostedRowsCount As Integer = 0

                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

                    lblStatus.Text = "Posting transaction..."

                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the status label and wait cursor show before the longer work below.
                    Application.DoEvents()

                    ' In initial mode the negative balance check and the loan closing step further
                    ' down are both skipped.
                    If gbInitial_Mode = False Then
                        If CheckNegativeBalance(myDataSetTranDet) = False Then
                            MsgBox("Posting Failed.", MsgBoxStyle.Exclamation, Me.Text)
                            Exit Sub
                        End If


                    End If

                    'clean dataset if it has zeros
                    Dim DrArray() As DataRow
                    ' Lines with both amounts zero carry nothing and are dropped before the totals
                    ' are taken.
                    DrArray = CType(myDataSetTranDet.Tables(0).Select("debit=0 and credit=0"), DataRow())


                    Dim intx As Integer
                    If DrArray.Count > 0 Then
                        For intx = 0 To DrArray.Count - 1
                            Dim idtrandet_Rem As String
                            ' Lines are removed through the binding source, found by idtrandet.
                            ' Rows already in the database become deletions that the Update calls
                            ' below send. Find returns -1 when no line matches, and that line is
                            ' then skipped. A line never saved has no idtrandet: it is only
                            ' deleted from the table.
                            If IsDBNull(DrArray(intx)("idtrandet")) = True Then
                                DrArray(intx).Delete()
                                Continue For
                            End If
                            idtrandet_Rem = DrArray(intx)("idtrandet")
                            Dim RowPos As Integer = myBindingSourceTranDet.Find("idtrandet", idtrandet_Rem)
                            If RowPos >= 0 Then
                                myBindingSourceTranDet.RemoveAt(RowPos)
                            End If

                        Next
                    End If

                    'CHECK IF DEBIT AND CREDIT COLUMNS ARE UNBALANCE(SHOULD BE IN BALANCE)
                    Dim Debit_TotalAmount As Double = 0
                    Dim Credit_TotalAmount As Double = 0

                    ' The sums run over the lines left after the cleanup and are rounded to cents.
                    ' Example: debits 100 and 50 give 150; credits of 150 pass, credits of 140
                    ' stop the posting as unbalanced.
                    Debit_TotalAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    Credit_TotalAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    'CHECK IF TOTALS ARE BALANCE
                    If Debit_TotalAmount = 0 And Credit_TotalAmount = 0 Then
                        'no entry
                        MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    Else
                        If Debit_TotalAmount <> Credit_TotalAmount Then
                            MsgBox("Unbalance. Posting failed.", MsgBoxStyle.Exclamation, Me.Text)
                            Exit Sub
                        End If
                    End If

                    ' The flag is set before the save below so the header row is written as
                    ' posted.
                    CheckBoxPosted.Checked = True

                    Dim idloan_unset As String = ""
                    ' A cancelled document is posted with every amount set to zero, and the loan
                    ' on the first line has its release undone; otherwise that loan is marked
                    ' released.
                    If CheckBoxCancelled.Checked = True Then
                        With dgvTranDet
                            If .RowCount > 0 Then
                                For i = 0 To .RowCount - 1
                                    .Rows(i).Cells("debit").Value = 0
                                    .Rows(i).Cells("credit").Value = 0
                                Next
                            End If
                        End With
                        ' Concatenating with an empty string turns a null cell into "", so a line
                        ' with no loan skips the loan call.
                        idloan_unset = dgvTranDet.Rows(0).Cells("idloan").Value & ""
                        If idloan_unset <> "" Then
                            LoanReleased_UnSet(idloan_unset)
                        End If
                    Else
                        Dim idloan_set As String = dgvTranDet.Rows(0).Cells("idloan").Value & ""
                        If idloan_set <> "" Then
                            LoanReleased_Set(idloan_set)
                        End If
                    End If

                    ' EndEdit commits pending grid edits into the rows so the adapters see them;
                    ' header, lines and expenses are then saved in that order.
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()

                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    RefreshTotals()

                    UpdateReadOnlyStatus()

                    ' Loan closing runs only after the lines are saved.
                    If gbInitial_Mode = False Then
                        LoanAppClosing(myDataSetTranDet)
                    End If

                    MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            lblStatus.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try


    End Sub

    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ''' <summary>
    ''' Locks or unlocks the editing controls to match the Posted and Cancelled flags. A posted
    ''' document has fixed amounts, check entries, explanation and date.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try

            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green

                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True

                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                DateTimePickerDocDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.DimGray
                ' On an unposted document the amount columns are editable only for admins or users
                ' with the add right.
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False
                End If

                ' The explanation box can be edited only once it already holds text.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If

                DateTimePickerDocDate.Enabled = True

            End If

            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.DimGray

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ''' <summary>
    ''' Toggles cancellation for admins on an unposted, existing document. Un-cancelling saves the
    ''' header only; cancelling marks the document both cancelled and posted and saves all three
    ''' tables.
    ''' </summary>
    Private Sub CancelTran()

        ' Only admins reach the cancel logic; the rights check inside the Try is not used here.
        If gbAdminStatus = False Then
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If IDTran = Nothing Then
            Exit Sub
        End If

        Try
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()
                Else
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    ' A cancelled document is also posted, so it turns read-only at once. Amounts
                    ' are saved as they stand; zeroing them and undoing the loan release happen
                    ' only on PostTran's cancelled path.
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
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new document header. The user picks an unused number from the chosen starting
    ''' number, the number is marked used, the header row is saved, and a first detail line is
    ''' opened. On failure the header row is dropped and the number released.
    ''' </summary>
    Private Sub AddNewDocument()
        Dim iddoc_num As String = Nothing
        Dim doc_num As String = Nothing

        ' The row is created before the Try so the Catch can remove it again.
        Dim myRow As DataRow = myDataSetTran.Tables(0).NewRow

        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' A starting number must be chosen first, since its id drives the unused number
            ' search.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

                ' The number is reserved before the header is saved; the Catch calls
                ' DocumentUnUsed to give it back if anything after this fails.
                DocumentUsed(iddoc_num)

                With myRow
                    .Item("idproject") = ProjectID
                    .Item("iddoc_num") = iddoc_num
                    .Item("idusers") = gsUserID
                    .Item("iddoc_type") = DocType_ID
                    DateTimePickerDocDate.Value = GetServerDate()
                    ' The server date is passed through DateValidation before it is stored, so the
                    ' header and the picker show the same date.
                    DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
                    .Item("doc_date") = DateTimePickerDocDate.Value
                    .Item("cancelled") = False
                    .Item("posted") = False
                    .Item("date_created") = GetServerDate()

                    .Item("update_tag") = False

                End With
                myDataSetTran.Tables(0).Rows.Add(myRow)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                Dim LastID As String = GetLastID()

                ' Records the number as used in the local used-numbers set and moves to it; this
                ' routine does not save that set.
                Dim myRowDocNum As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                myRowDocNum.Item("iddoc_num") = iddoc_num
                myRowDocNum.Item("doc_num") = doc_num
                myRowDocNum.Item("idproject") = ProjectID
                myRowDocNum.Item("iddoc_type") = DocType_ID
                myRowDocNum.Item("used") = True
                myDataSetDocNumUsed.Tables(0).Rows.Add(myRowDocNum)
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus()
                ' Opens the first blank line for the new header.
                AddTrandetItem()
            End If

        Catch ex As Exception

            ' Like with * wildcards matches the text anywhere in the message, turning column
            ' errors and duplicate key errors into short messages.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)

            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

            Me.myDataSetTran.Tables(0).Rows.Remove(myRow)

            Call DocumentUnUsed(iddoc_num)


        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Saves header, lines and expenses of an unposted document that has at least one line, for
    ''' admins or users with the add right.
    ''' </summary>
    Private Sub SaveDocument()
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' EndEdit first pushes pending control edits into the rows, so HasChanges below sees
            ' them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            ' The save runs and the message shows only when at least one of the three sets has
            ' changes.
            If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Then
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Lets the user choose the starting document number for this document type. The shown number
    ''' and its id are kept for AddNewDocument's unused number search.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            ' A cancelled dialog keeps the previous starting number.
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then

                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Unposts a posted document for admins, saving only the header row.
    ''' </summary>
    Private Sub UNPostDoc()
        Try

            If gbAdminStatus = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = False Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter does not unpost.
            If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                CheckBoxPosted.Checked = False


                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                UpdateReadOnlyStatus()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Un-cancels a cancelled document for admins and saves only the header. The Posted flag is
    ''' left alone, so a document cancelled through CancelTran is still posted afterwards.
    ''' </summary>
    Private Sub UNCancelDoc()
        Try

            If gbAdminStatus = False Then
                Exit Sub
            End If

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxCancelled.Checked = False Then
                Exit Sub
            End If


            If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' Only the cancelled flag is cleared; amounts zeroed by posting stay zero.
                CheckBoxCancelled.Checked = False


                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                UpdateReadOnlyStatus()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
