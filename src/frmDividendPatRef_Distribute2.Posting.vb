' Posts a dividend and patronage-refund distribution from the grid into ledger detail rows, and
' supports the form's totals display, document pickers, numeric text entry and printing.
' PostInterest reads each dgvData row and writes trandet rows for the transaction held in id,
' using the GL accounts chosen in the form's combo boxes. It links credit rows to the client's
' account register, adds the explanation rows, commits, and then marks the header in myDataSetTran
' as posted. All of these writes go through the shared myCommand and its connection. The posting
' only runs when the grid has rows and id is set.
Imports MySql.Data.MySqlClient

Partial Public Class frmDividendPatRef_Distribute2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns every grid row into up to five trandet entries. Dividend and patref are debits to
    ''' their payable accounts; retention, damayan and net_amount are credits to the share, mortuary
    ''' and savings accounts. All inserts run inside one MySqlTransaction on myCommand, so a failure
    ''' on any row rolls back every row posted before it.
    ''' </summary>
    Private Sub PostInterest()
        Dim transaction As String
        Dim amount As Double
        Dim amount_rounded As Double
        Dim idclient As String
        Dim idgl4 As String
        Dim lastID As String
        Dim idaccount_register As String
        Dim idexplanation As String

        Dim rowcurrent As Integer
        Dim count_number As Integer
        Dim count_row As Integer
        Dim rows_total As Integer

        Dim totalrows As Int32
        Dim cell As DataGridViewCell
        Dim acc_register_items_share1 As ACCOUNT_REGISTER_ITEMS
        Dim acc_register_items_share2 As ACCOUNT_REGISTER_ITEMS
        Dim acc_register_items_mortuary As ACCOUNT_REGISTER_ITEMS
        Dim acc_register_items_sd As ACCOUNT_REGISTER_ITEMS

        Dim idmortuary As Integer
        Dim tranPost As MySqlTransaction = Nothing

        ' Leaves at once, with no prompt, when there is nothing to post or no header transaction
        ' id to attach the detail rows to.
        If dgvData.RowCount = 0 Then Exit Sub

        If id = "" Then Exit Sub

        Try

            ' DefaultButton2 makes No the default answer, so pressing Enter at the prompt cancels
            ' instead of posting.
            If MsgBox("Continue posting the distribution?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then Exit Sub

            DisableButtons()

            ' myCommand must carry the transaction on each ExecuteNonQuery; a command run on this
            ' connection without it would fail or commit outside the batch.
            tranPost = myCommand.Connection.BeginTransaction()
            myCommand.Transaction = tranPost

            idclient = ""
            amount = 0.0
            amount_rounded = 0.0

            count_number = 0
            rowcurrent = 0
            totalrows = 0

            With dgvData
                count_row = 0
                rows_total = .Rows.Count

                lblMode.Visible = True
                lblMode.Text = "Posting distribution..."
                Cursor = Cursors.WaitCursor
                ' DoEvents lets the status label and wait cursor repaint before the long loop
                ' blocks the UI thread.
                Application.DoEvents()

                ' Read once before the loop and compared for each row with Get_ClientCategory,
                ' which decides whether retention goes to the cboShare1 account or the cboShare2
                ' account.
                idmortuary = ComboBoxNoMortuary.SelectedValue

                totalrows = .RowCount
                ' Rows are processed in grid order, and each row reads its own idclient again
                ' before every insert it makes.
                For rowcurrent = 0 To totalrows - 1

                    ' === insert dividend share
                    cell = .Rows(rowcurrent).Cells("dividend")
                    ' Math.Round to 2 places also decides whether the row posts. For example, a
                    ' dividend of 0.004 rounds to 0.00 and fails the > 0 test, so no entry is
                    ' written; zero and negative values are skipped the same way.
                    amount_rounded = Math.Round(cell.Value, 2)
                    If amount_rounded > 0 Then

                        ' Appending "" turns a DBNull cell into an empty string rather than
                        ' raising an error.
                        idclient = .Rows(rowcurrent).Cells("idclient").Value & ""
                        idgl4 = cboDividendPayable.SelectedValue

                        ' Clearing is required because myCommand is reused; parameters from the
                        ' previous insert would otherwise remain and clash with the new
                        ' AddWithValue calls.
                        myCommand.Parameters.Clear()
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                            "VALUES(@idtran, @idgl4, @idclient, @debit, @credit)"
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                        myCommand.Parameters.AddWithValue("@idclient", idclient)
                        ' Dividend is posted as a debit to the payable account selected in
                        ' cboDividendPayable, with credit fixed at 0.
                        myCommand.Parameters.AddWithValue("@debit", amount_rounded)
                        myCommand.Parameters.AddWithValue("@credit", 0)
                        myCommand.ExecuteNonQuery()

                    End If


                    '' == insert patref
                    cell = .Rows(rowcurrent).Cells("patref")
                    ' Same pattern as the dividend block, but the debit goes to the
                    ' patronage-refund payable account from cboPatRefPayable.
                    amount_rounded = Math.Round(cell.Value, 2)
                    If amount_rounded > 0 Then

                        idclient = .Rows(rowcurrent).Cells("idclient").Value & ""
                        idgl4 = cboPatRefPayable.SelectedValue

                        myCommand.Parameters.Clear()
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                            "VALUES(@idtran, @idgl4, @idclient, @debit, @credit)"
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                        myCommand.Parameters.AddWithValue("@idclient", idclient)
                        myCommand.Parameters.AddWithValue("@debit", amount_rounded)
                        myCommand.Parameters.AddWithValue("@credit", 0)
                        myCommand.ExecuteNonQuery()

                    End If


                    'note: if the client is not a member of mortuary, the retention goes to share capital, and not mortuary 

                    If Get_ClientCategory(idclient) <> idmortuary Then
                        ' === insert share capital retention
                        cell = .Rows(rowcurrent).Cells("retention")
                        ' This branch runs when the client's category is not equal to idmortuary.
                        ' The retention cell is rounded and, if positive, credited to the
                        ' cboShare1 account.
                        amount = Math.Round(cell.Value, 2)
                        If amount > 0 Then

                            idclient = .Rows(rowcurrent).Cells("idclient").Value & ""
                            idgl4 = cboShare1.SelectedValue

                            myCommand.Parameters.Clear()
                            myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                                "VALUES(@idtran, @idgl4, @idclient, @debit, @credit)"
                            myCommand.Parameters.AddWithValue("@idtran", id)
                            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                            myCommand.Parameters.AddWithValue("@idclient", idclient)
                            myCommand.Parameters.AddWithValue("@debit", 0)
                            myCommand.Parameters.AddWithValue("@credit", amount)
                            myCommand.ExecuteNonQuery()

                            ' GetLastID is read right after the trandet insert, so the link row
                            ' below refers to the detail just written; any other insert in between
                            ' would change that value.
                            lastID = GetLastID()

                            ' A trandet_account link is written only when Get_AccountRegister
                            ' returns a non-Nothing, non-empty register id; otherwise the credit
                            ' stays in trandet with no register link.
                            acc_register_items_share1 = Get_AccountRegister(idclient, idgl4)
                            If acc_register_items_share1.idaccount_register IsNot Nothing Then
                                idaccount_register = acc_register_items_share1.idaccount_register
                                If idaccount_register <> "" Then
                                    myCommand.Parameters.Clear()
                                    myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) " & _
                                        "VALUES(@idtrandet, @idaccount_register)"
                                    myCommand.Parameters.AddWithValue("@idtrandet", lastID)
                                    myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                                    myCommand.ExecuteNonQuery()
                                End If
                            End If

                        End If

                    Else
                        'CAPITAL RETENTION OF NON MEMBER MORTUARY
                        ' === insert share capital retention
                        cell = .Rows(rowcurrent).Cells("retention")
                        ' Reached when the client's category equals idmortuary. The retention is
                        ' credited to the cboShare2 account and linked to that account's register
                        ' in the same way.
                        amount = Math.Round(cell.Value, 2)
                        If amount > 0 Then

                            idclient = .Rows(rowcurrent).Cells("idclient").Value & ""
                            idgl4 = cboShare2.SelectedValue

                            myCommand.Parameters.Clear()
                            myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                                "VALUES(@idtran, @idgl4, @idclient, @debit, @credit)"
                            myCommand.Parameters.AddWithValue("@idtran", id)
                            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                            myCommand.Parameters.AddWithValue("@idclient", idclient)
                            myCommand.Parameters.AddWithValue("@debit", 0)
                            myCommand.Parameters.AddWithValue("@credit", amount)
                            myCommand.ExecuteNonQuery()

                            lastID = GetLastID()

                            acc_register_items_share2 = Get_AccountRegister(idclient, idgl4)
                            If acc_register_items_share2.idaccount_register IsNot Nothing Then
                                idaccount_register = acc_register_items_share2.idaccount_register
                                If idaccount_register <> "" Then
                                    myCommand.Parameters.Clear()
                                    myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) " & _
                                        "VALUES(@idtrandet, @idaccount_register)"
                                    myCommand.Parameters.AddWithValue("@idtrandet", lastID)
                                    myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                                    myCommand.ExecuteNonQuery()
                                End If
                            End If
                        End If
                    End If


                    ' === insert mortuary deposit
                    cell = .Rows(rowcurrent).Cells("damayan")
                    ' Damayan amount is credited to the mortuary account and linked to the
                    ' client's register for that account. The GetLastID call must again come
                    ' straight after the trandet insert.
                    amount = Math.Round(cell.Value, 2)
                    If amount > 0 Then

                        idclient = .Rows(rowcurrent).Cells("idclient").Value & ""
                        idgl4 = cboMortuary.SelectedValue

                        myCommand.Parameters.Clear()
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                            "VALUES(@idtran, @idgl4, @idclient, @debit, @credit)"
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                        myCommand.Parameters.AddWithValue("@idclient", idclient)
                        myCommand.Parameters.AddWithValue("@debit", 0)
                        myCommand.Parameters.AddWithValue("@credit", amount)
                        myCommand.ExecuteNonQuery()

                        lastID = GetLastID()

                        acc_register_items_mortuary = Get_AccountRegister(idclient, idgl4)
                        If acc_register_items_mortuary.idaccount_register IsNot Nothing Then
                            idaccount_register = acc_register_items_mortuary.idaccount_register
                            If idaccount_register <> "" Then
                                myCommand.Parameters.Clear()
                                myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) " & _
                                    "VALUES(@idtrandet, @idaccount_register)"
                                myCommand.Parameters.AddWithValue("@idtrandet", lastID)
                                myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                                myCommand.ExecuteNonQuery()
                            End If
                        End If

                    End If


                    ' === insert savings deposit
                    cell = .Rows(rowcurrent).Cells("net_amount")
                    ' The net_amount cell becomes a savings-deposit credit. When this is a per-row
                    ' net it is posted separately from the retention and damayan credits, not
                    ' derived from them here.
                    amount = Math.Round(cell.Value, 2)
                    If amount > 0 Then

                        idclient = .Rows(rowcurrent).Cells("idclient").Value & ""
                        idgl4 = cboSavingsDeposit.SelectedValue

                        myCommand.Parameters.Clear()
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                            "VALUES(@idtran, @idgl4, @idclient, @debit, @credit)"
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                        myCommand.Parameters.AddWithValue("@idclient", idclient)
                        myCommand.Parameters.AddWithValue("@debit", 0)
                        myCommand.Parameters.AddWithValue("@credit", amount)
                        myCommand.ExecuteNonQuery()

                        lastID = GetLastID()

                        acc_register_items_sd = Get_AccountRegister(idclient, idgl4)
                        If acc_register_items_sd.idaccount_register IsNot Nothing Then
                            idaccount_register = acc_register_items_sd.idaccount_register
                            If idaccount_register <> "" Then
                                myCommand.Parameters.Clear()
                                myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) " & _
                                    "VALUES(@idtrandet, @idaccount_register)"
                                myCommand.Parameters.AddWithValue("@idtrandet", lastID)
                                myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                                myCommand.ExecuteNonQuery()
                            End If
                        End If

                    End If


                    count_row = count_row + 1
                    ' Progress counts rows, not amounts. For example, with 8 rows, after the 3rd
                    ' row 3/8*100 = 37.5 is assigned to the Integer Value and becomes 38 under
                    ' VB's round-half-to-even rule, shown as "38%".
                    ProgressBar1.Value = (count_row / rows_total) * 100
                    lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, True)
                    Application.DoEvents()

                Next
            End With

            ''insert explanation --------------------------------------------------------------------
            transaction = "DIVIDEND-PATREF DISTRIBUTION"
            ' After all rows, one explanation record is written for the whole transaction, not one
            ' per client.
            idexplanation = ""
            myCommand.Parameters.Clear()
            myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) " & _
                "values(@idtran, @explanation)"
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@explanation", transaction)
            myCommand.ExecuteNonQuery()

            ' The explanation's new id is taken straight after its insert and stored in
            ' tran_explanation, which joins it to the transaction id.
            idexplanation = GetLastID()
            myCommand.Parameters.Clear()
            myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) " & _
                "values(@idtran, @idexplanation)"
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@idexplanation", idexplanation)
            myCommand.ExecuteNonQuery()
            '------------------------------------------------------------------------------------------------

            tranPost.Commit()
            ' Clearing tranPost after Commit keeps the Catch block from calling Rollback on an
            ' already committed transaction if the header update below fails.
            tranPost = Nothing
            myCommand.Transaction = Nothing

            ' The posted flag is saved through the table adapter after the commit, so it is not
            ' part of the detail transaction. Row 0 of the bound table is taken as the header
            ' being posted.
            myDataSetTran.Tables(0).Rows(0).Item("posted") = True
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            lblMode.Text = "Posting successful"

        Catch ex As Exception
            ' Rollback is wrapped in its own empty Try so that an error during rollback cannot
            ' hide the original exception reported below.
            If tranPost IsNot Nothing Then
                Try
                    tranPost.Rollback()
                Catch
                End Try
            End If
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        Finally
            ' Detaching the transaction in Finally leaves myCommand usable for later queries
            ' whether posting succeeded, failed, or was cancelled at the prompt.
            myCommand.Transaction = Nothing
            Cursor = Cursors.Default
            EnableButtons()
        End Try

    End Sub



    ''' <summary>
    ''' Recomputes the footer totals from myData with DataTable.Compute. A failure only shows its
    ''' message and leaves the labels as they were before the failing step.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim total_dividend As Double
            Dim total_patref As Double
            Dim total_distribute As Double
            Dim total_items As Integer

            total_dividend = 0
            total_patref = 0
            total_distribute = 0
            total_items = 0

            If myData.Rows.Count > 0 Then

                ' Compute returns DBNull when every value in the column is null, so each sum is
                ' assigned only after that check; otherwise the total stays 0. Each expression is
                ' evaluated twice, once for the check and once for the value.
                If Not IsDBNull(myData.Compute("sum(dividend)", "")) Then total_dividend = myData.Compute("sum(dividend)", "")
                If Not IsDBNull(myData.Compute("sum(patref)", "")) Then total_patref = myData.Compute("sum(patref)", "")

                If Not IsDBNull(myData.Compute("sum(total_distribute)", "")) Then total_distribute = myData.Compute("sum(total_distribute)", "")
                ' count(client_code) counts only non-null codes, so rows with a null code are left
                ' out of the item count.
                If Not IsDBNull(myData.Compute("count(client_code)", "")) Then total_items = myData.Compute("count(client_code)", "")

            End If

            ' FormatNumber with 2 decimals and digit grouping shows, for example, 1234.5 as
            ' "1,234.50"; the item count uses 0 decimals.
            lblTotalDividend.Text = FormatNumber(total_dividend, 2, True, True)
            lblTotalPatref.Text = FormatNumber(total_patref, 2, True, True)
            lblTotal_Distribute.Text = FormatNumber(total_distribute, 2, True, True)
            lblNumberItems.Text = FormatNumber(total_items, 0, True, True)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub SelectClient()

    End Sub


    Private Sub ButtonRecipientMember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectClient()
    End Sub


    ''' <summary>
    ''' Keeps the text box numeric. A dot is rejected when the box is empty or already holds a dot,
    ''' and any character that is not a digit, control key or dot is rejected. For example, typing
    ''' "." into "12.5" is blocked, while Backspace passes as a control character.
    ''' </summary>
    Private Sub TextBoxAmountWithdraw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the damayan_member column for one client over myConn. It returns False when no row is
    ''' found or when the query fails, and in the failure case it also shows the error message.
    ''' </summary>
    Private Function CheckIfDamayanMember(ByVal idclient As Object) As Boolean
        Dim result As Boolean = False
        Dim dtMember As New DataTable
        Dim dadMember As New MySqlDataAdapter
        Dim dcmd As New MySqlCommand

        Try
            With dcmd
                .Connection = myConn

                .CommandText = "SELECT damayan_member FROM client WHERE idclient=@idclient"
                ' Appending "" sends an empty string rather than Nothing when idclient is missing,
                ' so the query simply finds no row.
                .Parameters.AddWithValue("@idclient", idclient & "")
                dtMember.Clear()
                dadMember.SelectCommand = dcmd
                dadMember.Fill(dtMember)
                With dtMember
                    If .Rows.Count > 0 Then
                        ' Only the first matching row is used; its value is converted implicitly
                        ' to Boolean, so a DBNull there raises an error that the Catch reports.
                        result = .Rows(0).Item("damayan_member")
                    End If
                End With
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtMember.Dispose()
            dadMember.Dispose()
            dcmd.Dispose()
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Opens the document picker filtered to the DIVIDEND document type. On OK it stores the id
    ''' derived from the chosen document number and shows that number; on Cancel both stay
    ''' unchanged.
    ''' </summary>
    Private Sub ButtonSelectDividend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectDividend.Click
        Try

            DocType_ID = GetDocTypeID("DIVIDEND")

            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Get_DIV_iddividend converts the picker's returned document-number id into the
                ' value kept in iddoc_num_dividend.
                iddoc_num_dividend = Get_DIV_iddividend(fSelectDocumentUsed.iddoc_num_return)

                TextBoxDividendNumber.Text = fSelectDocumentUsed.doc_num_return
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        End Try
    End Sub

    Private Sub ButtonSelectPatref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectPatref.Click
        Try

            ' Mirrors the dividend picker but filters on PATRONAGE REFUND. The resolved id goes
            ' into iddoc_num_patref through the same Get_DIV_iddividend lookup.
            DocType_ID = GetDocTypeID("PATRONAGE REFUND")

            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                iddoc_num_patref = Get_DIV_iddividend(fSelectDocumentUsed.iddoc_num_return)

                TextBoxPatrefNumber.Text = fSelectDocumentUsed.doc_num_return
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same numeric-entry rules as the other KeyPress handlers: digits, control keys
    ''' and at most one dot that is not the first character.
    ''' </summary>
    Private Sub TextBoxDamayanAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxDamayanAmount.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit-and-single-dot filter, applied to the senior amount box.
    ''' </summary>
    Private Sub TextBoxSeniorAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxSeniorAmount.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the share retention box, whose text is also passed as the retention percent
    ''' when printing.
    ''' </summary>
    Private Sub TextBoxShareRetention_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxShareRetention.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Hands the printing form the document number, the posting date as displayed text, the
    ''' anniversary and the retention percent, then shows it modally.
    ''' </summary>
    Private Sub ButtonPrintOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintOR.Click
        'call print customize OR -- account register
        fPrintingCustomOR.doc_num_pass = lblDocNumber.Text
        fPrintingCustomOR.doc_date_pass = dtPostingDate.Text
        fPrintingCustomOR.anniversary_pass = TextBoxAnniversary.Text
        fPrintingCustomOR.retention_percent_pass = TextBoxShareRetention.Text
        ' The grid control itself is passed, so the print form reads the rows as they stand in
        ' dgvData when it runs.
        fPrintingCustomOR.dgvTrandet_pass = dgvData
        fPrintingCustomOR.ShowDialog()
    End Sub

    Private Sub ButtonCustomizePrinting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same single-dot numeric filter, for the share balance box.
    ''' </summary>
    Private Sub TextBoxShareBalance_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub


End Class
