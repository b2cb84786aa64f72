' Manages the posting lifecycle of a cash collection document on this form: creating a header with
' a chosen unused document number, adding check rows, posting and unposting, cancelling and
' uncancelling, and changing the collector. Posting removes any existing cash-account detail line
' and recomputes the balance from the remaining detail rows. It then adds one balancing debit line
' to the cash account before setting the posted flag. Each state change ends edits on the binding
' sources and pushes the header, detail, check and expense data sets through their adapters.
' UpdateReadOnlyStatus then locks or unlocks the controls to match. Check rows and posting need a
' saved header, so IDTran must be nonzero.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends a blank check row to the current document and copies the client and account name
    ''' from the first detail row. It runs only for admins or users with add rights, on a saved and
    ''' unposted document that has at least one detail row.
    ''' </summary>
    Private Sub AddCheckItem()

        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' If the last check still has no bank branch, no new row is added, so only one check
            ' without a branch can be pending at a time.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_branch")) Then
                    Exit Sub
                End If
            End If

            ' Moving to the first detail row makes dgvTranDet.CurrentRow the row whose client is
            ' checked here and copied into the new check.
            myBindingSourceTranDet.Position() = 0

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' CType throws on non-numeric text, and the Catch then shows the conversion message. A
            ' total of zero or less stops here.
            Dim total_credit As Double = CType(TextBoxTotalCredit.Text, Double)
            If total_credit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                ' The check starts with the placeholder number "NONE" and a zero amount. Focus
                ' then moves to the check_number cell so the user enters the real values.
                ' Strings.Left cuts the payee to at most 30 characters.
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                dgvCheck.CurrentCell = dgvCheck.Item("check_number", dgvCheck.CurrentRow.Index)
                dgvCheck.Focus()
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called on each click of the posted checkbox. On a posted document it offers unposting, to
    ''' admins only. Otherwise it validates and saves, strips zero lines and old cash lines, adds
    ''' one cash debit line equal to total credits minus total debits, marks the header posted and
    ''' saves all four tables.
    ''' </summary>
    Private Sub PostTran()
        Try
            Dim total_credit_number As Integer = 0
            Dim total_credit As Double
            Dim last_id As String
            Dim debit As Double
            Dim credit As Double
            Dim total_check As Double
            Dim BRStat As ModuleStructures.GL_INFO
            Dim total_trandet As Integer
            Dim trandetRow() As System.Data.DataRow
            Dim i As Integer
            Dim idtrandet As String
            Dim position As Integer
            Dim position_other_cash As Integer

            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Try

            ' The unposting branch saves only the header row. Detail rows, including the cash line
            ' added at posting, stay as they are.
            If CheckBoxPosted.Checked = True Then

                If gbAdminStatus = False Then Exit Try

                If gbInitial_Mode = False Then
                    ' When gbInitial_Mode is False, TransactionLock returning True for the
                    ' document date blocks unposting.
                    If TransactionLock(DateTimePickerDocDate.Value) = True Then Exit Try
                End If


                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
                Exit Try
            End If

            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Try
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Try
            End If

            If gbInitial_Mode = False Then
                If TransactionLock_AddPost(DateTimePickerDocDate.Value) = True Then Exit Try
            End If

            ' Counts only detail rows whose idtrandet is above zero. Rows with a null or
            ' non-positive key are left out of the count.
            total_credit_number = myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0")
            If IsDBNull(total_credit_number) = True Or total_credit_number = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Try
            End If

            ' If SaveDataTable returns False, posting stops before the confirmation prompt.
            If Not SaveDataTable() Then Exit Try


            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                lblStatus.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the status label and wait cursor repaint before the longer work
                ' starts.
                Application.DoEvents()

                total_trandet = myDataSetTranDet.Tables(0).Rows.Count

                If gbInitial_Mode = False Then
                    ' When gbInitial_Mode is False, CheckNegativeBalance returning False for the
                    ' detail data set aborts posting.
                    If CheckNegativeBalance(myDataSetTranDet) = False Then
                        MsgBox("Posting failed.", MsgBoxStyle.Exclamation, Me.Text)
                        Exit Try
                    End If
                End If

                ' Lines with both debit and credit at zero are removed through the binding source,
                ' located by idtrandet. Select returns a fixed array, so removing rows inside the
                ' loop does not disturb it.
                trandetRow = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                If trandetRow.Count > 0 Then
                    For i = 0 To trandetRow.Count - 1
                        idtrandet = trandetRow(i).Item("idtrandet")
                        position = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                        If position >= 0 Then myBindingSourceTranDet.RemoveAt(position)
                    Next
                End If

                ' Removing a saved row through the binding source marks it Deleted but leaves it
                ' in Rows. Equality here therefore means every detail line had zero amounts, and
                ' RefreshData reloads the document.
                If trandetRow.Count = myDataSetTranDet.Tables(0).Rows.Count Then
                    MsgBox("No amount to post.", MsgBoxStyle.Exclamation, Me.Text)
                    RefreshData()
                    Exit Try
                End If


                ' GetCashOnHand supplies the cash account. Any existing detail line on that
                ' account is removed and the deletion is saved at once, so reposting does not
                ' stack cash lines. BRStat is kept for the new cash line below.
                BRStat = GetCashOnHand()
                position = myBindingSourceTranDet.Find("idgl4", BRStat.idgl4)
                If position >= 0 Then
                    myBindingSourceTranDet.Position = position
                    myBindingSourceTranDet.RemoveCurrent()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                ' When another cash account is selected, BRStat is replaced so the balancing line
                ' goes to that account. Any existing line for that account is removed as well.
                If CheckBoxSelectOtherCash.Checked = True Then
                    BRStat = GetCashOnHand_Other(ComboBoxOtherCash.SelectedValue)
                    position_other_cash = myBindingSourceTranDet.Find("idgl4", BRStat.idgl4)
                    If position_other_cash >= 0 Then
                        myBindingSourceTranDet.Position = position_other_cash
                        myBindingSourceTranDet.RemoveCurrent()
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If
                End If


                ' The variable credit holds the sum of the debit column and debit holds the sum of
                ' the credit column, so total_credit is credits minus debits. Example: credits of
                ' 1,500.00 and debits of 200.00 give 1,300.00. With checks totalling 1,000.00,
                ' TextBoxTotalCash shows 300.00.
                debit = 0
                credit = 0
                total_credit = 0
                If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                    credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                    total_credit = Math.Round(debit - credit, 2)
                    total_check = 0
                    If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                        total_check = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
                    End If

                    TextBoxTotalCash.Text = FormatNumber(total_credit - total_check, 2, TriState.True, TriState.True, TriState.UseDefault)
                End If

                ' A result of zero or less stops posting and no cash line is added. The cash-line
                ' deletions already saved above stay in effect.
                If total_credit > 0 Then
                    Dim rowtrandet As DataRow = myDataSetTranDet.Tables(0).NewRow

                    rowtrandet("idtran") = IDTran
                    rowtrandet("idgl4") = BRStat.idgl4
                    rowtrandet("gl4_code") = BRStat.gl4_code
                    rowtrandet("gl4_name") = BRStat.gl4_name
                    rowtrandet("debit") = total_credit
                    rowtrandet("credit") = "0"

                    myDataSetTranDet.Tables(0).Rows.Add(rowtrandet)
                    myBindingSourceTranDet.EndEdit()
                    ' The new line is saved immediately so the database assigns its key. GetLastID
                    ' is taken as that key and written back into the last bound row.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    last_id = GetLastID()
                    myBindingSourceTranDet.MoveLast()
                    myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet") = last_id
                Else
                    MsgBox("No cash payments. Not posted.", MsgBoxStyle.Information, Me.Text)
                    Exit Try
                End If


                ' The posted flag is set before the EndEdit and Update calls below, so those saves
                ' run with the document in its posted state.
                CheckBoxPosted.Checked = True


                ' For a cancelled document, debit and credit are zeroed in every grid row before
                ' saving, including the cash line just added.
                If CheckBoxCancelled.Checked = True Then

                    With dgvTranDet
                        If .RowCount > 0 Then
                            For i = 0 To .RowCount - 1
                                .Rows(i).Cells("debit").Value = 0
                                .Rows(i).Cells("credit").Value = 0
                            Next
                        End If
                    End With

                End If

                ' Edits are ended on all four binding sources before any adapter update, so
                ' pending cell edits reach the tables. The header is saved first, then detail,
                ' checks and expenses.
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
                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)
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
        ' All posting and unposting decisions are made inside PostTran.
        PostTran()
    End Sub

    ''' <summary>
    ''' Sets colors and editability from the posted and cancelled flags and the user's rights. A
    ''' posted document locks amounts, check_in, check number and date, the explanation and the date
    ''' picker. An unposted one unlocks amounts and check fields only for admins or users with add
    ''' rights.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try

            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                dgvTranDet.Columns.Item("debit").ReadOnly = True
                dgvTranDet.Columns.Item("credit").ReadOnly = True
                dgvTranDet.Columns.Item("check_in").ReadOnly = True
                dgvCheck.Columns.Item("check_number").ReadOnly = True
                dgvCheck.Columns.Item("check_date").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                DateTimePickerDocDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.DimGray
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns.Item("debit").ReadOnly = True
                    dgvTranDet.Columns.Item("credit").ReadOnly = True
                    dgvCheck.Columns.Item("check_number").ReadOnly = True
                    dgvCheck.Columns.Item("check_date").ReadOnly = True
                Else
                    dgvTranDet.Columns.Item("debit").ReadOnly = False
                    dgvTranDet.Columns.Item("credit").ReadOnly = False
                    dgvCheck.Columns.Item("check_number").ReadOnly = False
                    dgvCheck.Columns.Item("check_date").ReadOnly = False
                End If

                ' While unposted, the explanation box is editable only if it already contains
                ' text.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True 'textbox is Empty
                End If

                DateTimePickerDocDate.Enabled = True
            End If

            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.DimGray
            End If

            ' This block overrides the earlier date picker settings. The date is editable only
            ' when gbInitial_Mode is True, whether the document is posted or not.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ''' <summary>
    ''' Admins only, on a saved and unposted document. Cancelling sets both the cancelled and posted
    ''' flags and saves all tables. Uncancelling clears only the cancelled flag and saves the
    ''' header.
    ''' </summary>
    Private Sub CancelTran()
        If gbAdminStatus = False Then Exit Sub
        ' Cancelling also sets posted, so the un-cancel branch below is reached only after the
        ' document has been unposted through PostTran.
        If CheckBoxPosted.Checked = True Then Exit Sub

        If IDTran = 0 Then Exit Sub


        Try
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    CheckBoxPosted.Checked = True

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
    ''' Creates a new header. It checks rights, a collector and a starting number, then lets the
    ''' user pick an unused document number from that start and marks it used. It then saves the
    ''' header, links the collector to the new id, records the number as used in the local table and
    ''' opens the first detail line.
    ''' </summary>
    Private Sub AddNewDocument()

        Dim iddoc_num_new As String = Nothing 'so that it wont require to be initialized
        Dim doc_num_new As String = Nothing 'so that it wont require to be initialized
        Dim row As DataRow = myDataSetTran.Tables(0).NewRow
        Dim header_saved As Boolean = False
        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Try

            If CollectorID <= 0 Then
                MsgBox("No collectors. Please register a collector.", MsgBoxStyle.Information, Me.Text)
                ButtonCollectorSetting.Focus()
                Exit Try
            End If

            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Try
            End If

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                iddoc_num_new = fSelectDocumentUnused.iddoc_num_return
                doc_num_new = fSelectDocumentUnused.doc_num_return
            Else
                Exit Try
            End If

            ' The number is marked used before the header is saved. The Catch marks it unused
            ' again if a step fails before the header is saved.
            DocumentUsed(iddoc_num_new)

            ' The server date is passed through DateValidation, the same function the date
            ' picker's Validating handler applies.
            DateTimePickerDocDate.Value = GetServerDate()
            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            row.Item("idproject") = ProjectID
            row.Item("iddoc_num") = iddoc_num_new
            row.Item("idusers") = gsUserID
            row.Item("iddoc_type") = DocType_ID
            row.Item("doc_date") = DateTimePickerDocDate.Value
            row.Item("cancelled") = False
            row.Item("posted") = False
            row.Item("date_created") = GetServerDate()
            row.Item("update_tag") = False
            myDataSetTran.Tables(0).Rows.Add(row)

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            ' After this point a failure no longer rolls back. The Catch removes the row and frees
            ' the number only while this flag is False.
            header_saved = True
            ' GetLastID is taken as the id of the header just inserted and is used to link the
            ' collector.
            Dim newidtran As String = GetLastID()

            TranCollectorAdd(newidtran, CollectorID)

            ' This row is added only to the local used-numbers table. No adapter update runs for
            ' it here.
            Dim rowNum As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
            rowNum.Item("iddoc_num") = iddoc_num_new
            rowNum.Item("doc_num") = doc_num_new
            rowNum.Item("idproject") = ProjectID
            rowNum.Item("iddoc_type") = DocType_ID
            rowNum.Item("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(rowNum)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            AddTrandetItem()

            RefreshTotals()
            ComboBoxOtherCash.SelectedIndex = -1

        Catch ex As Exception
            ' Exception messages are matched with Like patterns so that shorter text can be shown
            ' for empty-column and duplicate errors.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            If Not header_saved Then
                ' The unsaved header row is taken out of the table only if it was attached, and
                ' the chosen number is marked unused again.
                If row.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(row)
                DocumentUnUsed(iddoc_num_new)
            End If
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub
    ''' <summary>
    ''' Stores the chosen starting number's text and id. AddNewDocument requires the text and passes
    ''' the id to the unused-number selector.
    ''' </summary>
    Private Sub StartingNumber()

        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Try
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen collector sets CollectorID, which AddNewDocument requires and TotalCollection
    ''' filters on.
    ''' </summary>
    Private Sub ButtonCollectorSetting_Click(sender As Object, e As EventArgs) Handles ButtonCollectorSetting.Click
        Try
            If fSelectCollector.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                CollectorID = fSelectCollector.idcollector_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sums detail-line credits for posted, uncancelled documents linked to the current collector
    ''' and dated on the server's current date. It returns 0 when there is no collector, no result,
    ''' a null sum or an error.
    ''' </summary>
    Private Function TotalCollection() As Double
        Dim total_collect_amount As Double = 0
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim sdate As String = Nothing


        Try
            If CollectorID <= 0 Then Exit Try

            ' The date is formatted as yyyy-MM-dd and compared with doc_date in the query.
            sdate = Format(GetServerDate, "yyyy-MM-dd")

            cmd.Connection = myConn

            ' The WHERE conditions on tc and t discard rows where the left joins found no match.
            cmd.CommandText = "SELECT sum(td.credit) as total_collection FROM trandet td LEFT JOIN tran t on td.idtran=t.idtran LEFT JOIN tran_collector tc on t.idtran=tc.idtran WHERE tc.idcollector=@idcollector AND t.doc_date=@doc_date AND t.posted='1' AND t.cancelled='0' "
            cmd.Parameters.AddWithValue("@idcollector", CStr(CollectorID))
            cmd.Parameters.AddWithValue("@doc_date", sdate)
            da.SelectCommand = cmd
            da.Fill(dt)


            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item("total_collection")) Then
                    ' The sum is converted to Double through its string form.
                    total_collect_amount = dt.Rows(0).Item("total_collection").ToString
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
        Return total_collect_amount
    End Function

    ''' <summary>
    ''' Changes the collector linked to the current header by updating tran_collector directly on
    ''' the connection. The returned string is its empty initial value; the new name goes to
    ''' TextBoxCollector instead.
    ''' </summary>
    Private Function ChangeCollector() As String
        Dim idcollector As String
        Dim tran_id As String
        Dim cmd As New MySqlCommand
        Dim CollectorName As String = ""

        Try
            If fSelectCollector.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The posted check comes after the dialog closes, so a posted document still shows
                ' the dialog but nothing is changed.
                If CheckBoxPosted.Checked = True Then Exit Try

                idcollector = fSelectCollector.idcollector_return
                tran_id = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran")
                cmd.Connection = myConn
                cmd.CommandText = "UPDATE tran_collector t SET t.idcollector=@idcollector WHERE t.idtran=@idtran"
                cmd.Parameters.AddWithValue("@idcollector", idcollector)
                cmd.Parameters.AddWithValue("@idtran", tran_id)
                cmd.ExecuteNonQuery()
                TextBoxCollector.Text = fSelectCollector.collector_name_return

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
        Return CollectorName
    End Function


    Private Sub ButtonChangeCollector_Click(sender As Object, e As EventArgs) Handles ButtonChangeCollector.Click
        Call ChangeCollector()
    End Sub

    Private Sub DateTimePickerDocDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' Every date the user picks is passed through DateValidation, as AddNewDocument does with
        ' the server date.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

End Class
