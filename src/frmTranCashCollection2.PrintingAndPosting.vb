' Handles the printing, posting, cancelling and numbering actions of the cash collection form,
' together with the helpers that turn an amount into words for receipts. One transaction is kept
' in four bound tables: the header in myDataSetTran, detail lines in myDataSetTranDet, checks in
' myDataSetCheck and expenses in myDataSetExp. Each table is written through its own adapter,
' header first. AddNewDocument reserves a document number, saves the header and links the
' collector before the first detail line is added. PostTran saves everything, drops zero lines,
' rebuilds the balancing cash-on-hand debit and only then sets the posted flag. Most actions first
' require gbAdminStatus or AddRight, and the print handlers read their totals back from the total
' text boxes.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashCollection2

    ' (as in frmTranCashCollection3)
    Private Sub ButtonCOHDebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCOHDebit.Click
        ' Only administrators reach the dialog; anyone else is returned silently with no message.
        If gbAdminStatus = False Then Exit Sub


        Dim cmd As New MySqlCommand
        ' An exception raised while the dialog is open is shown in a message box instead of
        ' leaving the handler.
        Try
            If fCOHInterface.ShowDialog() = DialogResult.OK Then

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ButtonChangeCollector_Click(sender As Object, e As EventArgs) Handles ButtonChangeCollector.Click
        ' The string that ChangeCollector returns is discarded here; the handler relies only on
        ' its database update and its collector label.
        Call ChangeCollector()
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ButtonCollectorSetting_Click(sender As Object, e As EventArgs) Handles ButtonCollectorSetting.Click
        Try
            ' The collector chosen here is the one AddNewDocument requires (CollectorID above
            ' zero) and the one TotalCollection sums for; Cancel keeps the previous setting.
            If fSelectCollector.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                CollectorID = fSelectCollector.idcollector_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ButtonCustomPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCustomPrint.Click
        ' Plan "B" is refused with the free-plan message before any permission check runs.
        If gsSubscription_Plan = "B" Then
            MsgBox("Not Available for Free Plan." & vbCrLf & "Please subscribe.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' Non-administrators need AddRight; unlike ButtonPrintDoc, custom printing does not
        ' require the document to be posted.
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        Dim account_name As String
        Dim cash As Double
        Dim check As Double
        Dim total_amount As Double
        Dim total_amount_in_words As String
        Dim bank_name As String
        Dim bank_branch As String
        Dim check_number As String
        Dim check_date As String

        ' Every header value sent to the print form comes from detail row 0, so an empty grid
        ' leaves nothing to print.
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomOR.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomOR.doc_date_pass = DateTimePickerDocDate.Text
        ' The account name and client code come only from the first detail line, so a document
        ' with several clients prints the first one's name.
        account_name = dgvTranDet.Rows(0).Cells("account_name").Value
        fPrintingCustomOR.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
        fPrintingCustomOR.account_name_pass = account_name

        ' The totals are converted back from the text of their boxes; e.g. cash 1250 and check 500
        ' give 1750, which SpellNumber renders as One Thousand Seven Hundred Fifty followed by
        ' Pesos Only.
        cash = TextBoxTotalCash.Text
        check = TextBoxTotalCheck.Text
        total_amount = cash + check
        total_amount_in_words = SpellNumber(total_amount)
        ' Two decimals, a leading zero for fractions and parentheses for negative amounts; the
        ' cash and check boxes are passed as their own text, unchanged.
        fPrintingCustomOR.total_amount_pass = FormatNumber(total_amount, 2, True, True)
        fPrintingCustomOR.total_cash_pass = TextBoxTotalCash.Text
        fPrintingCustomOR.total_check_pass = TextBoxTotalCheck.Text
        fPrintingCustomOR.amount_in_words_pass = total_amount_in_words
        fPrintingCustomOR.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomOR.idtran_pass = IDTran

        'check
        If dgvCheck.Rows.Count > 0 Then
            ' Only the first check is printed; appending "" turns a DBNull cell into an empty
            ' string so the assignments below never receive DBNull.
            bank_name = dgvCheck.Rows(0).Cells("bankname").Value & ""
            bank_branch = dgvCheck.Rows(0).Cells("branch").Value & ""
            check_number = dgvCheck.Rows(0).Cells("check_number").Value & ""
            ' An empty check date stays empty; any other value is parsed with CDate and rewritten
            ' as month-day-four-digit-year with dashes.
            check_date = If(dgvCheck.Rows(0).Cells("check_date").Value & "" = "", "", Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy"))
            fPrintingCustomOR.bank_name_pass = bank_name
            fPrintingCustomOR.bank_branch_pass = bank_branch
            fPrintingCustomOR.check_number_pass = check_number
            fPrintingCustomOR.check_date_pass = check_date

        End If
        ' The grid itself is handed to the print form, so it can read every detail line, not only
        ' row 0.
        fPrintingCustomOR.dgvTrandet_pass = dgvTranDet

        ' Modal: the Add button takes focus only after the print form closes.
        fPrintingCustomOR.ShowDialog()

        btnAdd.Focus()
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDoc.Click
        ' Administrators pass straight through; everyone else needs AddRight.
        If gbAdminStatus = False Then
            If AddRight = False Then Exit Sub
        End If

        If dgvTranDet.Rows.Count <= 0 Then Exit Sub
        ' Official receipts are printed only for posted documents, so the amounts printed are the
        ' ones fixed by PostTran.
        If CheckBoxPosted.Checked = False Then
            MsgBox("Not Posted.", vbInformation, Me.Text)
            Exit Sub
        End If

        With fPrintingOR
            .doc_num_pass = TextBoxDocNum.Text
            .doc_date_pass = DateTimePickerDocDate.Text
            Dim account_name As String = dgvTranDet.Rows(0).Cells("account_name").Value
            .client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
            .account_name_pass = account_name


            'Total Amount
            Dim totalCash, totalcheck, total As Double
            Dim TotalAmount As String
            ' CDbl follows the current culture when it parses the formatted box text.
            totalCash = CDbl(TextBoxTotalCash.Text)
            totalcheck = CDbl(TextBoxTotalCheck.Text)
            total = totalCash + totalcheck

            ' The total is turned into a string here, and SpellNumber parses it again through Str
            ' before splitting it into words.
            TotalAmount = SpellNumber(CStr(total))

            .total_amount_pass = FormatNumber(total, 2, TriState.True, TriState.True, TriState.UseDefault)
            .total_cash_pass = TextBoxTotalCash.Text
            .total_check_pass = TextBoxTotalCheck.Text
            .amount_in_words_pass = TotalAmount

            .idtran_pass = IDTran
            ' The user's initials go to this form only; custom printing does not send them.
            .user_initial_pass = gsUserInitial

            ' The bank name, number and date of the first check are passed; unlike custom
            ' printing, no branch is sent.
            If dgvCheck.Rows.Count > 0 Then
                Dim bankname As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
                Dim check_number As String = dgvCheck.Rows(0).Cells("check_number").Value & ""
                Dim check_date As String = If(dgvCheck.Rows(0).Cells("check_date").Value & "" = "", "", Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy"))

                .bank_name_pass = bankname
                .check_number_pass = check_number
                .check_date_pass = check_date
            End If

            .ShowDialog()


        End With
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        ' CancelTran reads the box's current Checked value to decide whether to cancel or
        ' un-cancel, and it applies the admin and posted checks itself.
        CancelTran()
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        ' PostTran decides from the current Checked value whether this click posts or unposts.
        PostTran()
    End Sub

    ' (as in frmTranCashCollection3)
    ''' <summary>
    ''' Every date entered by hand goes through the same DateValidation as a new document's date.
    ''' </summary>
    Private Sub DateTimePickerDocDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' The value DateValidation returns replaces the picker's value, so a hand-typed date is
        ' stored only in its validated form.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)

    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranCashCollection)
    'search data
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged

        ' Single quotes are doubled so the text stays one literal in the DataView filter, e.g.
        ' O'Neil becomes O''Neil, and *, %, [ and ] are put in brackets to match as plain text.
        Dim search As String = Trim(TextBoxSearch.Text.ToString).Replace("'", "''")
        search = EscapeLikeValue(search)

        ' Client code and account name match the text anywhere inside them, while the loan number
        ' matches only as a prefix; e.g. "12" matches client code "A123" but only loan numbers
        ' starting with "12".
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & search & "%' or account_name LIKE '%" & search & "%' or doc_num_loan LIKE '" & search & "%' "

    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Re-pointing the current detail line to another client goes through UpdateClient and its
        ' checks.
        UpdateClient()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        ShortCutKeys()
    End Sub

    ' (as in frmTranCashCollection3)
    ''' <summary>
    ''' This returns the sum of credits on posted, non-cancelled documents for the current collector
    ''' dated on the server's current date. It returns 0 when no collector is set, when nothing
    ''' matches, or after an error.
    ''' </summary>
    Private Function TotalCollection() As Double
        Dim total_collect_amount As Double = 0
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim sdate As String = Nothing


        Try
            ' Exit Try runs the Finally block and then returns the initial 0.
            If CollectorID <= 0 Then Exit Try

            ' The server's date, not the local clock, decides which day is summed; the yyyy-MM-dd
            ' form is the text passed for doc_date.
            sdate = Format(GetServerDate, "yyyy-MM-dd")

            cmd.Connection = myConn

            ' The WHERE conditions on tc and t discard rows the LEFT JOINs left unmatched, so only
            ' documents linked to this collector count. SUM over no rows yields one row holding
            ' NULL, which the DBNull test handles.
            cmd.CommandText = "SELECT sum(td.credit) as total_collection FROM trandet td LEFT JOIN tran t on td.idtran=t.idtran LEFT JOIN tran_collector tc on t.idtran=tc.idtran WHERE tc.idcollector=@idcollector AND t.doc_date=@doc_date AND t.posted='1' AND t.cancelled='0' "
            cmd.Parameters.AddWithValue("@idcollector", CStr(CollectorID))
            cmd.Parameters.AddWithValue("@doc_date", sdate)
            da.SelectCommand = cmd
            da.Fill(dt)


            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item("total_collection")) Then
                    ' The value goes through ToString and is converted back to Double when it is
                    ' assigned.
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

    ' (as in frmTranCashCollection3)
    Private Sub StartingNumber()

        Try
            ' Exit Try without the rights leaves both the text box and the stored number id as
            ' they were.
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Try
            ' The picker is limited to numbers of this form's document type.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                ' AddNewDocument refuses to run while the text box is empty, and it passes this id
                ' on as the starting point for choosing an unused number.
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub AddCheckItem()

        Try
            ' Adding a check needs rights, a saved header (IDTran not 0), an unposted document and
            ' at least one detail line.
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' When the last check still has no bank branch, no new blank check is added, so at
            ' most one incomplete check sits at the end of the list.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_branch")) Then
                    Exit Sub
                End If
            End If

            ' Moving the binding source to position 0 makes the first detail line the current row,
            ' and the check's client is taken from that row.
            myBindingSourceTranDet.Position() = 0

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' The credit total text must parse to a positive number; zero or less shows a message
            ' and adds nothing.
            Dim total_credit As Double = CType(TextBoxTotalCredit.Text, Double)
            If total_credit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                ' New checks start as number "NONE", the server date and amount 0, so the totals
                ' refreshed below do not change until the amount is typed.
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                ' The payee is the company name cut to its first 30 characters.
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                ' The edit cursor is placed on the new row's check number, since that is the first
                ' field the user replaces.
                dgvCheck.CurrentCell = dgvCheck.Item("check_number", dgvCheck.CurrentRow.Index)
                dgvCheck.Focus()
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub UpdateReadOnlyStatus()
        Try

            ' A posted document locks the amounts, the check fields, the explanation and the date
            ' picker.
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
                ' On an unposted document the amount and check columns are editable only with
                ' admin status or AddRight.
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

                ' The explanation box is editable only when it already contains text; an empty box
                ' stays read-only.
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

            ' This runs last, so it overrides the earlier settings: outside initial mode the date
            ' picker is always disabled, and in initial mode it is enabled even for posted
            ' documents.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    'Save: Master Data and Detail
    Private Function SaveDataTable() As Boolean
        Dim Success As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Validate commits the control that has focus, and EndEdit pushes pending grid edits
            ' into their rows, so HasChanges below sees them.
            Validate()

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            'Save Master Data
            If myDataSetTran.HasChanges Then
                ' The header is written before the details; if a later update fails, the updates
                ' already made stay in the database.
                myAdapterTran.Update(myDataSetTran.Tables(0))
            End If

            'Save Detail Data
            If myDataSetTranDet.HasChanges Then
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                Dim rowIdx As Integer
                ' After the insert, a new detail row can still hold DBNull in idtrandet. Find
                ' returns the first such row, which gets the id from GetLastID and is written
                ' again so later lookups by idtrandet find it.
                rowIdx = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
                If rowIdx >= 0 Then
                    Dim newLastID As String = GetLastID()
                    dgvTranDet.Rows(rowIdx).Cells("idtrandet").Value = newLastID

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If
            End If

            'Save Check
            If myDataSetCheck.HasChanges Then
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
            End If

            'Save Expenses
            If myDataSetExp.HasChanges Then
                myAdapterExp.Update(myDataSetExp.Tables(0))
            End If

            Success = True

        Catch ex As Exception
            ' Any failure returns False; PostTran stops when this happens.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
        Return Success
    End Function

    ' (as in frmTranCashCollection)
    Private Sub UpdateClient()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' A client can be changed only on a saved, unposted document that has detail lines.
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Lines that carry an account or loan reference keep their client; the dialog opens
            ' only for lines with neither.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    'if update client trandet was handled by pawnshop, delete trandet_loan
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If


                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    ' Id, code and name are replaced together so the three cells always describe
                    ' the same client.
                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With
                ' The cursor moves to the account code of the edited line.
                dgvTranDet.CurrentCell = dgvTranDet.Item("gl4_code", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub FillData_OtherCash()
        Dim mycommand As New MySqlCommand
        Dim mydataset As New DataSet
        Dim myadapter As New MySqlDataAdapter
        Try
            mycommand.Connection = myConn
            myDataSetOtherCash.Tables.Clear()
            ' Only accounts flagged bank='1' in the current project are listed, each shown by its
            ' short name unless that is empty or NULL, in which case the full name is used.
            mycommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 WHERE idproject=@idproject AND bank='1' ORDER BY gl4_code"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataSetOtherCash.Tables.Clear()
            myAdapterOtherCash.SelectCommand = mycommand

            ' The tables are cleared first, so the filled "othercash" table is Tables(0).
            myAdapterOtherCash.Fill(myDataSetOtherCash, "othercash")
            If myDataSetOtherCash.Tables(0).Rows.Count > 0 Then
                ComboBoxOtherCash.DataSource = myDataSetOtherCash.Tables(0)
                ComboBoxOtherCash.DisplayMember = "gl_name"
                ComboBoxOtherCash.ValueMember = "idgl4"
                ' The first account is preselected only when the list has rows; an empty result
                ' leaves the combo box untouched.
                ComboBoxOtherCash.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydataset.Dispose()
            myadapter.Dispose()
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub AddNewDocument()

        Dim iddoc_num_new As String = Nothing 'so that it wont require to be initialized
        Dim doc_num_new As String = Nothing 'so that it wont require to be initialized
        Dim row As DataRow = myDataSetTran.Tables(0).NewRow
        Dim header_saved As Boolean = False
        Try
            ' Each Exit Try still runs the Finally block, which restores the cursor.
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

            ' The picker lists unused numbers of this document type, searched from the chosen
            ' starting number.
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
            ' again only if a step fails before the header is saved.
            DocumentUsed(iddoc_num_new)

            ' The new document is dated with the server's date, and DateValidation runs on it as
            ' it does on dates typed by hand.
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
            ' NewRow creates a detached row; it joins the table only here, before the adapter
            ' inserts it.
            myDataSetTran.Tables(0).Rows.Add(row)

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            header_saved = True
            ' GetLastID is read right after the header insert, so the collector link below goes to
            ' the new header's id.
            Dim newidtran As String = GetLastID()

            TranCollectorAdd(newidtran, CollectorID)

            ' A used-number row is added to the local list and made current through MoveLast.
            Dim rowNum As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
            rowNum.Item("iddoc_num") = iddoc_num_new
            rowNum.Item("doc_num") = doc_num_new
            rowNum.Item("idproject") = ProjectID
            rowNum.Item("iddoc_type") = DocType_ID
            rowNum.Item("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(rowNum)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            ' The document opens with one detail line ready, and the alternate cash account is
            ' cleared so posting uses the default account unless another is chosen.
            AddTrandetItem()

            RefreshTotals()
            ComboBoxOtherCash.SelectedIndex = -1

        Catch ex As Exception
            ' Database errors are recognised by words in their message text: "Column" for empty
            ' required fields and "Duplicate" for a repeated key.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            If Not header_saved Then
                ' NewRow leaves the row Detached until Rows.Add, so it is removed only when it was
                ' actually added to the table.
                If row.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(row)
                DocumentUnUsed(iddoc_num_new)
            End If
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' (as in frmTranCashCollection) the navigator's F3 - Item Explanation button
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranCashCollection)
    'item explanation 
    Private Sub Item_Explanation()
        ' With no detail lines there is no current row to describe.
        If dgvTranDet.RowCount = 0 Then Exit Sub

        With dgvTranDet.CurrentRow


            ' The zero-based grid index is passed as the item number; text fields go through & ""
            ' so DBNull becomes an empty string, while idtrandet is passed unchanged.
            fItemExplanation.item_number_pass = .Index
            fItemExplanation.loan_ref_pass = .Cells("doc_num_loan").Value & ""
            fItemExplanation.account_ref_pass = .Cells("doc_num_ar").Value & ""
            fItemExplanation.client_code_pass = .Cells("client_code").Value & ""
            fItemExplanation.client_name_pass = .Cells("account_name").Value & ""

            fItemExplanation.gl4_code_pass = .Cells("gl4_code").Value & ""
            fItemExplanation.gl4_name_pass = .Cells("gl4_name").Value & ""
            fItemExplanation.debit_pass = .Cells("debit").Value & ""
            fItemExplanation.credit_pass = .Cells("credit").Value & ""
            fItemExplanation.idtrandet_pass = .Cells("idtrandet").Value

            fItemExplanation.ShowDialog()

        End With
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub F1Help()
        Try
            For Each ChildForm As Form In MDIParent1.MdiChildren
                ' An open help window is recognised by its title and brought forward instead of
                ' opening a second one.
                If ChildForm.Text = "Help - Cash Collection" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            Dim f2 As New frmHelp
            ' The help page is read from a folder under the application's startup path.
            f2.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Cash Collection.html"
            f2.Text = "Help - Cash Collection"
            f2.MdiParent = MDIParent1
            f2.Show()
            f2.Focus()
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This is reached only when opening the help window failed. An already open hot-keys
        ' window is then brought forward.
        For Each ChildForm As Form In MDIParent1.MdiChildren
            If ChildForm.Text = "Collection Hot Keys" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub CancelTran()
        ' Only administrators may cancel or un-cancel, and a document already marked posted is
        ' left untouched.
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub

        If IDTran = 0 Then Exit Sub


        Try
            If CheckBoxCancelled.Checked = True Then
                ' Un-cancelling writes back only the header; detail, check and expense rows are
                ' not saved here.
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

                    ' Cancelling also marks the document posted, so UpdateReadOnlyStatus then
                    ' locks its fields.
                    CheckBoxCancelled.Checked = True
                    CheckBoxPosted.Checked = True

                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceCheck.EndEdit()
                    myBindingSourceExp.EndEdit()

                    ' All four tables are written, header first, so edits pending in the lines are
                    ' saved together with the cancel flag.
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

    ' (as in frmTranCashCollection3)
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

            ' Without rights the sub exits through the Finally block, which still resets the
            ' status label and cursor.
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Try

            If CheckBoxPosted.Checked = True Then

                ' Unposting is for administrators only, and outside initial mode TransactionLock
                ' can block it for the document's date.
                If gbAdminStatus = False Then Exit Try

                If gbInitial_Mode = False Then
                    If TransactionLock(DateTimePickerDocDate.Value) = True Then Exit Try
                End If


                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    ' Unposting writes back only the header flag; the balancing cash line added at
                    ' posting stays in the details.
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

            ' Only saved lines are counted (idtrandet above 0), so a document whose lines were
            ' never saved is reported as having nothing to post.
            total_credit_number = myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0")
            If IsDBNull(total_credit_number) = True Or total_credit_number = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Try
            End If

            ' Everything is saved before the confirmation question; if the save fails, nothing is
            ' posted.
            If Not SaveDataTable() Then Exit Try


            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                lblStatus.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                total_trandet = myDataSetTranDet.Tables(0).Rows.Count

                If gbInitial_Mode = False Then
                    ' Outside initial mode, CheckNegativeBalance must approve the detail lines
                    ' before anything changes.
                    If CheckNegativeBalance(myDataSetTranDet) = False Then
                        MsgBox("Posting failed.", MsgBoxStyle.Exclamation, Me.Text)
                        Exit Try
                    End If
                End If

                ' Lines with both amounts zero are removed through the binding source. The rows
                ' were saved just before, so each removed row is marked Deleted yet still counted
                ' in Rows; e.g. three lines, all zero, give 3 = 3 and posting stops.
                trandetRow = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                If trandetRow.Count > 0 Then
                    For i = 0 To trandetRow.Count - 1
                        idtrandet = trandetRow(i).Item("idtrandet")
                        position = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                        If position >= 0 Then myBindingSourceTranDet.RemoveAt(position)
                    Next
                End If

                If trandetRow.Count = myDataSetTranDet.Tables(0).Rows.Count Then
                    MsgBox("No amount to post.", MsgBoxStyle.Exclamation, Me.Text)
                    RefreshData()
                    Exit Try
                End If


                ' Any line already on the cash-on-hand account is removed and saved, so the
                ' balancing line is rebuilt from the current amounts on every post.
                BRStat = GetCashOnHand()
                position = myBindingSourceTranDet.Find("idgl4", BRStat.idgl4)
                If position >= 0 Then
                    myBindingSourceTranDet.Position = position
                    myBindingSourceTranDet.RemoveCurrent()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                ' With another cash account chosen, BRStat is replaced, so both the removal and
                ' the new balancing line use that account.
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


                debit = 0
                credit = 0
                total_credit = 0
                If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                    ' The names are crossed: credit holds the sum of debits and debit the sum of
                    ' credits. E.g. credits 1500 and debits 200 give a total_credit of 1300 to
                    ' debit to cash.
                    credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                    total_credit = Math.Round(debit - credit, 2)
                    total_check = 0
                    If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                        total_check = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
                    End If

                    ' The cash total is that net amount minus the checks; e.g. 1300 with a 500
                    ' check shows 800.00.
                    TextBoxTotalCash.Text = FormatNumber(total_credit - total_check, 2, TriState.True, TriState.True, TriState.UseDefault)
                End If

                ' The balancing debit is added only for a positive net amount; otherwise posting
                ' stops with a message.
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
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    ' The new line's id is read right after its insert and written into the last
                    ' row, so later lookups by idtrandet find it.
                    last_id = GetLastID()
                    myBindingSourceTranDet.MoveLast()
                    myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet") = last_id
                Else
                    MsgBox("No cash payments. Not posted.", MsgBoxStyle.Information, Me.Text)
                    Exit Try
                End If


                ' The posted flag is set only after the balancing line has been saved.
                CheckBoxPosted.Checked = True


                ' For a document that is also cancelled, every line's debit and credit are set to
                ' zero before the final save.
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

                ' All four tables are written again, so the posted flag and the final lines reach
                ' the database together.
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
            ' The status label, the cursor and grid focus are restored on every path, including
            ' early exits and errors.
            lblStatus.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A number already in the local used list becomes current; otherwise a row for it
                ' is added to that list and made current.
                Dim rowIdx As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If rowIdx < 0 Then
                    Dim dr As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    dr("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    dr("doc_num") = fSelectDocumentUsed.doc_num_return
                    dr("idproject") = ProjectID
                    dr("iddoc_type") = DocType_ID
                    dr("used") = True

                    myDataSetDocNumUsed.Tables(0).Rows.Add(dr)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = rowIdx
                End If

                dgvTranDet.Focus()
            End If

        Catch ex As Exception
            ' The same message-text matching as AddNewDocument turns database errors into short
            ' messages.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Function ChangeCollector() As String
        Dim idcollector As String
        Dim tran_id As String
        Dim cmd As New MySqlCommand
        Dim CollectorName As String = ""

        Try
            If fSelectCollector.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' On a posted document the selection made in the dialog is ignored.
                If CheckBoxPosted.Checked = True Then Exit Try

                idcollector = fSelectCollector.idcollector_return
                ' The transaction id comes from the header row at the binding source's current
                ' position.
                tran_id = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran")
                cmd.Connection = myConn
                ' The collector link is changed directly in tran_collector with its own command,
                ' so it takes effect at once, apart from the adapters.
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

    ' (as in frmTranCashCollection3)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        ' Place(1) stays Nothing, so the lowest three-digit group gets no scale word; groups two
        ' to five get Thousand through Trillion.
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        ' Str always uses a period as the decimal separator and adds a leading space to positive
        ' numbers, which Trim removes; e.g. 1750.5 becomes "1750.5".
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' Cents are the first two digits after the point, padded with zeros and never rounded:
            ' ".5" gives "50", ".05" gives "05" and ".129" gives "12".
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        ' The number is read in three-digit groups from the right. E.g. "1750" gives "750" (Seven
        ' Hundred Fifty) and then "1" (One Thousand), and each group is put in front of the
        ' earlier words.
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        ' An amount whose whole part is zero reads "No".
        Select Case Dollars
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        ' Cents are empty only when the number has no decimal point; e.g. 1750.5 ends in "and
        ' 50/100 Pesos" instead of "Pesos Only".
        Select Case Cents
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' A group of all zeros returns "" so it adds no scale word; e.g. 1000500 reads One Million
        ' Five Hundred, with no Thousand.
        If Val(MyNumber) = 0 Then Return ""
        ' Short groups are padded to three digits, e.g. "7" becomes "007", so each position can be
        ' read by index.
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A non-zero tens digit hands the last two digits to GetTens; otherwise only the ones
            ' digit is spelled.
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A leading 1 selects the names ten to nineteen; any other leading digit gives a tens word
        ' followed by the ones digit, e.g. "45" gives Forty Five and "40" gives Forty.
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then

            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
            End Select
        Else ' If the value is between 20 and 99...
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1))
        End If
        GetTens = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetDigit(ByVal Digit As String) As String
        ' Zero, or anything Val reads as a value other than 1 to 9, gives an empty string, so zero
        ' digits add no words.
        Select Case Val(Digit)
            Case 1 : GetDigit = "One"
            Case 2 : GetDigit = "Two"
            Case 3 : GetDigit = "Three"
            Case 4 : GetDigit = "Four"
            Case 5 : GetDigit = "Five"
            Case 6 : GetDigit = "Six"
            Case 7 : GetDigit = "Seven"
            Case 8 : GetDigit = "Eight"
            Case 9 : GetDigit = "Nine"
            Case Else : GetDigit = ""
        End Select
    End Function

    Private Sub dgvCheck_LostFocus(sender As Object, e As EventArgs) Handles dgvCheck.LostFocus
        ' The check total (and so the balance against cash) follows the edited checks.
        RefreshTotals()
    End Sub

    ' (as in frmTranCashCollection)
    'others
    Private Sub ShortCutKeys()
        ' An open hot-keys window is recognised by its title and brought forward instead of
        ' opening a second one.
        For Each ChildForm As Form In MDIParent1.MdiChildren
            If ChildForm.Text = "Collection Hot Keys" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
        Dim f2 As New frmHelp
        f2.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        f2.Text = "Collection Hot Keys"
        f2.MdiParent = MDIParent1
        f2.Show()
        f2.Focus()
        ' After the form takes focus, focus moves on to its WebBrowser1 control.
        f2.WebBrowser1.Focus()
    End Sub

End Class
