' Handles posting, unposting, cancelling and creating cash collection documents on a form bound to
' four data sets: the header (tran), detail lines (trandet), checks and expenses. Each data set is
' saved through its own adapter. Posting deletes any existing cash line and works out net cash as
' total credits minus total debits. It then adds that amount back as one cash debit, marks the
' document posted and saves all four tables in a fixed order. Unposting and un-cancelling save
' only the header. Creating a document inserts the header, reads its new id with GetLastID and
' links the collector through TranCollectorAdd. Each of these paths ends in an audit trail entry,
' an update of the read-only state, or both.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts or unposts the current document, depending on whether CheckBoxPosted is already
    ''' checked when it runs.
    ''' </summary>
    Private Sub PostTran()
        Try
            ' Admins always pass this check; other users need AddRight, and without it the method
            ' returns silently.
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            ' When the document is already posted, only the unpost path can run, and this block
            ' always ends in Exit Sub. Non-admins leave silently, and admins can unpost only when
            ' Compare_SystemDate_DocDate accepts the document date.
            If CheckBoxPosted.Checked Then
                If gbAdminStatus Then
                    If Not Compare_SystemDate_DocDate(Me.DateTimePickerDocDate.Value) Then
                        MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                        Exit Sub
                    End If
                    If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                        CheckBoxPosted.Checked = False
                        ' EndEdit pushes the unchecked value into the bound header row before
                        ' Update writes it, and only the header table is saved here.
                        myBindingSourceTran.EndEdit()
                        myAdapterTran.Update(myDataSetTran.Tables(0))

                        UpdateReadOnlyStatus()

                        ' The audit text is "#" plus the document number, then " / " and the date
                        ' in yyyy-MMM-dd form, for example "#105 / " followed by the formatted
                        ' date.
                        audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                        audit_reference = "#" & Me.TextBoxDocNum.Text
                        audit_activity = "UN-POSTED"
                        audit_str = audit_reference & " / " & audit_doc_date

                        Add_Audit_Trail(audit_activity, "OR", audit_str)
                    End If
                End If
                Exit Sub
            End If
            ' An IDTran of 0 means no saved header is loaded, so there is nothing the detail lines
            ' could belong to.
            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' Pending detail edits are saved first, so the count and the Find calls below work on
            ' rows that already carry database ids.
            If myDataSetTranDet.HasChanges Then
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If
            Dim total_items_credit As Integer = 0
            ' Only rows with idtrandet greater than 0 are counted, which means unsaved rows are
            ' left out. A count of 0 stops posting.
            total_items_credit = CInt(myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0"))
            If IsDBNull(total_items_credit) Or total_items_credit = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            Dim foundRows() As DataRow
            ' Lines where both debit and credit are 0 are removed through the binding source,
            ' matched by id, and the deletions are then saved. For example, three lines with one
            ' at 0/0 leave two lines.
            foundRows = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
            If foundRows.Count > 0 Then
                For x As Integer = 0 To foundRows.Count - 1
                    Dim idtrandet As String = foundRows(x)("idtrandet")
                    Dim result As Integer
                    ' Find returns -1 when no row has this id, so such rows are skipped instead of
                    ' removed.
                    result = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                    If result >= 0 Then
                        myBindingSourceTranDet.RemoveAt(result)
                    End If
                Next
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

            ' Pruning can leave no lines, and in that case there is nothing to post.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                MsgBox("Nothing to Post", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If

            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                MDIParent1.StatusInitial.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor

                ' DoEvents lets the status text and wait cursor repaint before the database work
                ' starts.
                System.Windows.Forms.Application.DoEvents()

                Dim total_items_before As Integer = myDataSetTranDet.Tables(0).Rows.Count


                Dim cash_info As GL_INFO

                ' The existing cash-on-hand line is deleted and saved so that it is not counted in
                ' the sums below, and so that a repost does not stack a second cash debit. Find
                ' matches only the first row with this account.
                cash_info = GetCashOnHand()

                Dim result_cash As Integer
                result_cash = myBindingSourceTranDet.Find("idgl4", cash_info.idgl4)

                If result_cash >= 0 Then
                    myBindingSourceTranDet.Position = result_cash
                    myBindingSourceTranDet.RemoveCurrent()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                ' When another cash account is selected, cash_info is replaced. That account's
                ' existing line is also removed, and the new debit below goes to it instead of the
                ' default cash account.
                If CheckBoxSelectOtherCash.Checked Then
                    cash_info = GetCashOnHand_Other(ComboBoxOtherCash.SelectedValue)
                    Dim result_cash_other As Integer = myBindingSourceTranDet.Find("idgl4", cash_info.idgl4)
                    If result_cash_other >= 0 Then
                        myBindingSourceTranDet.Position = result_cash_other
                        myBindingSourceTranDet.RemoveCurrent()
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If
                End If

                Dim total_credit As Double = 0
                Dim total_debit As Double = 0
                Dim net_cash_amount As Double = 0

                If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                    ' The sums run after the cash lines are gone, so net cash equals credits minus
                    ' the remaining debits. Example: credits of 1500.00 and debits of 200.00 give
                    ' a net of 1300.00.
                    total_debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    total_credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    net_cash_amount = Math.Round(total_credit - total_debit, 2)

                    Dim total_check As Double = 0
                    ' The text box shows cash net of checks. With checks totalling 500.00 in the
                    ' example, it shows 800.00, while the debit line below still records 1300.00.
                    If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                        total_check = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
                    End If
                    Me.TextBoxTotalCash.Text = FormatNumber(net_cash_amount - total_check, 2, TriState.True, TriState.True, TriState.UseDefault)
                End If
                ' Only a positive net creates the cash debit and marks the document posted. Zero
                ' or negative exits here, after the cash-line deletions above have already been
                ' saved.
                If net_cash_amount > 0 Then
                    Dim newRowTranDet As DataRow = myDataSetTranDet.Tables(0).NewRow
                    newRowTranDet("idtran") = IDTran
                    newRowTranDet("idgl4") = cash_info.idgl4
                    newRowTranDet("gl4_code") = cash_info.gl4_code
                    newRowTranDet("gl4_name") = cash_info.gl4_name
                    newRowTranDet("debit") = net_cash_amount
                    newRowTranDet("credit") = "0"
                    myDataSetTranDet.Tables(0).Rows.Add(newRowTranDet)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    ' GetLastID is read right after the insert, giving the new line's database id.
                    ' That id is written back into the row, so later id-based Find and count calls
                    ' can see it.
                    Dim iLastID As String = GetLastID()

                    ' MoveLast takes the new row to be last in the binding source, and its
                    ' Position is then used as a row index into the table itself.
                    myBindingSourceTranDet.MoveLast()
                    myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = iLastID
                Else
                    MsgBox("No cash payments. Not posted.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                ' The posted flag is set before the final save so the header is written as posted.
                Me.CheckBoxPosted.Checked = True

                ' For a cancelled document, every grid line's debit and credit is set to 0 before
                ' saving, so its amounts are stored as zero.
                If CheckBoxCancelled.Checked = True Then
                    With Me.dgvTranDet
                        If .RowCount > 0 Then
                            For x As Integer = 0 To .RowCount - 1
                                .Rows(x).Cells("debit").Value = 0
                                .Rows(x).Cells("credit").Value = 0
                            Next
                        End If
                    End With
                End If


' EndEdit runs on all four binding sources before any Update, and then the header, detail, check
' and expense tables are saved in that order.
myBindingSourceTran.EndEdit()
myBindingSourceTranDet.EndEdit()
myBindingSourceCheck.EndEdit()
myBindingSourceExp.EndEdit()

myAdapterTran.Update(myDataSetTran.Tables(0))
myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
myAdapterCheck.Update(myDataSetCheck.Tables(0))
myAdapterExp.Update(myDataSetExp.Tables(0))

' Totals are refreshed and the grid is locked only after the saves succeed. An exception skips
' this and the audit entry.
RefreshTotals()
UpdateReadOnlyStatus()

                audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & Me.TextBoxDocNum.Text
                audit_activity = "POSTED"
                audit_str = audit_reference & " / " & audit_doc_date

                Add_Audit_Trail(audit_activity, "OR", audit_str)

                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            ' Any failure is only shown to the user. Data saved before the failure stays saved.
            MsgBox(ex.Message)
        Finally
            ' Finally also runs on every Exit Sub inside the Try, so the status bar returns to
            ' "Ready" and the cursor and focus are restored even when posting stops early.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' One click handler serves both posting and unposting, and PostTran decides which applies.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub
    ''' <summary>
    ''' Sets which fields can be edited, based on the posted flag and the user's rights, and colours
    ''' the three status check boxes.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try
            ' A posted document locks its amounts, check_in, check number and date, and
            ' explanation, and disables the date button.
            If CheckBoxPosted.Checked Then
                CheckBoxPosted.ForeColor = Color.Green

                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True

                dgvTranDet.Columns("check_in").ReadOnly = True

                dgvCheck.Columns("check_number").ReadOnly = True
                dgvCheck.Columns("check_date").ReadOnly = True

                Me.TextBoxExplanation.ReadOnly = True

                Me.ButtonSetDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.Black

                ' On an unposted document, amounts and check fields can be edited only by an admin
                ' or a user with AddRight. This branch never changes check_in, so it keeps
                ' whatever state it had before.
                If Not (gbAdminStatus Or AddRight) Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True

                    dgvCheck.Columns("check_number").ReadOnly = True
                    dgvCheck.Columns("check_date").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False

                    dgvCheck.Columns("check_number").ReadOnly = False
                    dgvCheck.Columns("check_date").ReadOnly = False
                End If

                ' The explanation can be edited only when it already has text. An empty
                ' explanation stays read-only.
                If Not TextBoxExplanation.Text = "" Then
                    Me.TextBoxExplanation.ReadOnly = False
                Else
                    Me.TextBoxExplanation.ReadOnly = True
                End If

                Me.ButtonSetDate.Enabled = True
            End If

            ' Colours only; these lines change no editing state.
            If Me.CheckBoxCancelled.Checked Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.Black
            End If

            If CheckBoxSummary.Checked Then
                Me.CheckBoxSummary.ForeColor = Color.Green
            Else
                Me.CheckBoxSummary.ForeColor = Color.Black
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxCancelled_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub
    ''' <summary>
    ''' Cancels or un-cancels the current document. The date check runs first, and then non-admins
    ''' and unsaved documents (IDTran 0) exit without a message.
    ''' </summary>
    Private Sub CancelTran()
        If Not Compare_SystemDate_DocDate(Me.DateTimePickerDocDate.Value) Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        If Not gbAdminStatus Then Exit Sub

        If IDTran = 0 Then
            Exit Sub
        End If

        Try
            ' Un-cancelling clears only the cancelled flag and saves the header. The posted flag
            ' stays set, so the document remains locked.
            If Me.CheckBoxCancelled.Checked Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.CheckBoxCancelled.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & Me.TextBoxDocNum.Text
                    audit_activity = "UN-CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Add_Audit_Trail(audit_activity, "OR", audit_str)
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Cancelling also sets posted, which locks the document through
                    ' UpdateReadOnlyStatus. This path computes no cash line and does not zero any
                    ' amounts.
                    Me.CheckBoxCancelled.Checked = True
                    Me.CheckBoxPosted.Checked = True


' All four data sets are saved in the same order as in PostTran.
myBindingSourceTran.EndEdit()
myBindingSourceTranDet.EndEdit()
myBindingSourceCheck.EndEdit()
myBindingSourceExp.EndEdit()

myAdapterTran.Update(myDataSetTran.Tables(0))
myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
myAdapterCheck.Update(myDataSetCheck.Tables(0))
myAdapterExp.Update(myDataSetExp.Tables(0))

RefreshTotals()
UpdateReadOnlyStatus()

                    ' The audit entry uses the same "#number / date" format as posting, with
                    ' activity CANCEL.
                    audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & Me.TextBoxDocNum.Text
                    audit_activity = "CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Add_Audit_Trail(audit_activity, "OR", audit_str)

                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new header for an unused document number that the user picks. The row is created
    ''' before the Try so that the Catch can remove it if it was added but not saved.
    ''' </summary>
    Private Sub AddNewDocument()
        Dim dbrowTran As DataRow = myDataSetTran.Tables(0).NewRow

        Dim iddoc_num As String = Nothing

        Dim doc_num As String = Nothing

        Try
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If

            ' A collector and a starting number must both be set first, and focus moves to the
            ' button that supplies whichever is missing.
            If CollectorID <= 0 Then
                MsgBox("No collectors. Please register a collector.", MsgBoxStyle.Information, Me.Text)
                ButtonCollectorSetting.Focus()
                Exit Sub
            End If

            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            ' The selector is limited to this document type and searches from the chosen starting
            ' number. Cancelling the dialog aborts the method with nothing added.
            fSelectDocumentUnused.iddoc_type_pass = Me.DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = Me.StartingNumber_iddoc_num


            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

            Else
                Exit Sub
            End If

            ' A new document always starts on the system date, whatever the picker showed before.
            DateTimePickerDocDate.Value = gsSystemDate

            dbrowTran("idproject") = ProjectID
            dbrowTran("iddoc_num") = iddoc_num
            dbrowTran("idusers") = gsUserID
            dbrowTran("iddoc_type") = DocType_ID
            dbrowTran("doc_date") = Me.DateTimePickerDocDate.Value
            dbrowTran("cancelled") = False
            dbrowTran("posted") = False
            ' date_created comes from the server clock and not from the client.
            dbrowTran("date_created") = GetServerDate()
            dbrowTran("update_tag") = False
            dbrowTran("summary") = False
            dbrowTran("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(dbrowTran)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            ' GetLastID right after the header insert gives the new idtran, which TranCollectorAdd
            ' uses to link the current collector.
            Dim iLastID As String = GetLastID()

            TranCollectorAdd(iLastID, CollectorID)


            'new doc num

            Dim dbrow_docnumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow

            ' Marks the chosen document number as used by adding a row to the used-numbers table
            ' and moving its binding source to that row.
            dbrow_docnumUsed("iddoc_num") = iddoc_num
            dbrow_docnumUsed("doc_num") = doc_num
            dbrow_docnumUsed("idproject") = ProjectID
            dbrow_docnumUsed("iddoc_type") = DocType_ID
            dbrow_docnumUsed("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(dbrow_docnumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            ' The first detail line is added only after the header and collector link exist.
            AddTrandetItem()

            RefreshTotals()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' A header row that Update did not save is still in the Added state and is removed.
            ' Once saved, its state is no longer Added, so it stays.
            If dbrowTran.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(dbrowTran)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' The user picks a starting number and then, optionally, a collector. If the collector dialog
    ''' is cancelled, the previous CollectorID is kept. AddNewDocument_Auto then receives the chosen
    ''' number's id and text.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()
                Me.TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

                If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                    CollectorID = fSelectCollector.idcollector_return
                End If

                AddNewDocument_Auto(StartingNumber_iddoc_num, Me.TextBoxStartingNumber.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the collector used for new documents only. It does not touch any saved document.
    ''' </summary>
    Private Sub ButtonCollectorSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCollectorSetting.Click
        Try
            If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                CollectorID = fSelectCollector.idcollector_return
                btnAdd.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the sum of credits on today's posted, non-cancelled documents for the current
    ''' collector, using the server date. Example: two such documents with credits of 300 and 450
    ''' return 750.
    ''' </summary>
    Private Function TotalCollection() As Double
        Dim result As Double = 0
        Dim myCommand As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        Dim myTable As New DataTable
        Dim doc_date_today As String = Nothing

        Try
            ' With no collector set, or on a NULL sum or any error, the result stays 0.
            If CollectorID > 0 Then
                doc_date_today = Format(GetServerDate(), "yyyy-MM-dd")

                myCommand.Connection = myConn
                ' The WHERE filter on tc.idcollector drops rows that have no collector link, so
                ' the left joins behave like inner joins here.
                myCommand.CommandText = "SELECT sum(td.credit) as total_collection " & _
                                        "FROM trandet td " & _
                                        "LEFT JOIN tran t on td.idtran=t.idtran " & _
                                        "LEFT JOIN tran_collector tc on t.idtran=tc.idtran " & _
                                        "WHERE tc.idcollector=@idcollector AND t.doc_date=@doc_date AND t.posted='1' AND t.cancelled='0' "
                myCommand.Parameters.AddWithValue("@idcollector", CollectorID)
                myCommand.Parameters.AddWithValue("@doc_date", doc_date_today)

                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myTable)

                If myTable.Rows.Count > 0 Then
                    If Not IsDBNull(myTable.Rows(0)("total_collection")) Then
                        ' The value goes through a string and is converted implicitly to Double.
                        result = myTable.Rows(0)("total_collection").ToString
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myAdapter.Dispose()
            myTable.Dispose()
        End Try

        Return result

    End Function
    ''' <summary>
    ''' Reassigns the collector of the current document through a direct SQL update of
    ''' tran_collector. A posted document is left unchanged. The method always returns an empty
    ''' string.
    ''' </summary>
    Private Function ChangeCollector() As String
        Dim result As String = ""
        Dim myCommand As New MySqlCommand
        Try
            If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                If CheckBoxPosted.Checked Then

                Else
                    Dim idcollector As String = fSelectCollector.idcollector_return
                    ' The idtran comes from the header row at the binding source's current
                    ' position.
                    Dim tran_id As String = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran")
                    myCommand.Connection = myConn
                    myCommand.CommandText = "UPDATE tran_collector t SET t.idcollector=@idcollector WHERE t.idtran=@idtran"
                    myCommand.Parameters.AddWithValue("@idcollector", idcollector)
                    myCommand.Parameters.AddWithValue("@idtran", tran_id)
                    ' ExecuteNonQuery does not open the connection, so myConn must already be
                    ' open.
                    myCommand.ExecuteNonQuery()

                    Me.TextBoxCollector.Text = fSelectCollector.collector_name_return

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try
        Return result
    End Function
    Private Sub ButtonChangeCollector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonChangeCollector.Click
        ChangeCollector()
    End Sub
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating


    End Sub

End Class
