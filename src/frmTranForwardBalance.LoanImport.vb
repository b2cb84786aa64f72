' Imports loan balances into a forward-balance transaction. The button handler loads the project's
' open loans and turns each one into up to three debit detail lines: loan balance, interest
' forwarded and service fee forwarded. Each line is saved through the detail adapter as soon as it
' is added, and the value returned by GetLastID is written back to the local row and, when
' nonzero, linked to its loan through TrandetLoanAdd. The rest of the file fills the loan-type
' combo from debit subsidiary GL accounts, filters the detail grid by search text, creates a
' transaction header with its document number marked as used, and posts the transaction.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranForwardBalance
    Inherits Form

    ''' <summary>
    ''' Goes on only with admin status or the add right, a nonzero IDTran that is not posted, and a
    ''' Yes to the prompt; otherwise it returns silently, and any exception is shown by the Catch.
    ''' </summary>
    Private Sub ButtonGetLoans_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGetLoans.Click
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim sql As New MySqlCommand

        Try
            ' The Then branch is empty, so the code continues when either flag is true and exits
            ' otherwise.
            If gbAdminStatus = True Or AddRight Then
            Else
                Exit Sub
            End If

            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter cancels the import.
            If MsgBox("Get all loans. Continue?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim strorder As String = ""
            If RadioButtonByCode.Checked = True Then
                strorder = "ORDER BY c.client_code"
            Else
                strorder = "ORDER BY c.account_name"
            End If

            Dim strclient As String
            Dim stridclient As String
            strclient = ""
            stridclient = ""

            ' Only the first character of the account name is compared, so a one-character combo
            ' entry such as "A" matches "Acme" and "Adams", while a longer entry matches no name.
            If CheckBoxAllClient.Checked = True Then
                strclient = ""
                stridclient = ""
            Else
                strclient = "AND left(c.account_name,1)=@startclient "
                sql.Parameters.AddWithValue("@startclient", Trim(ComboBoxStartingClient.Text))
                stridclient = ""
            End If

            ' The left joins keep loans with no matching client, GL or document row, giving nulls
            ' in those columns, and gl4_name takes short_name only when it is not null.
            sql.Connection = myConn
            sql.CommandText = "SELECT c.client_code, c.account_name, g.gl4_code, " _
                & "IF(isnull(g.short_name),g.gl4_name,g.short_name) as gl4_name, d.doc_num, l.idloan, l.idproject, l.iddoc_num, l.doc_date, " _
                & "l.idgl4, l.idclient, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, " _
                & "l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled, l.loan_balance, l.interest_forward, " _
                & "l.service_forward " _
                & "FROM loan l " _
                & "LEFT JOIN client c on l.idclient=c.idclient " _
                & "LEFT JOIN gl4 g on l.idgl4=g.idgl4 " _
                & "LEFT JOIN doc_num d on l.iddoc_num=d.iddoc_num " _
                & "WHERE l.idproject=@idproject AND l.released='1' " _
                & "AND l.posted='1' AND l.closed='0' AND l.cancelled='0' " _
                & "AND l.date_granted <=@docdate " _
                & strclient & stridclient _
                & strorder
            sql.Parameters.AddWithValue("@idproject", ProjectID)
            ' The picker value is passed as a yyyy-MM-dd string, so date_granted is compared by
            ' day and the time of day is ignored.
            sql.Parameters.AddWithValue("@docdate", Format(DateTimePickerDocDate.Value, "yyyy-MM-dd"))
            da.SelectCommand = sql
            da.Fill(dt)

            With dt
                If .Rows.Count > 0 Then
                    ' DoEvents lets the wait cursor and status text repaint before the loop blocks
                    ' the UI thread.
                    Me.Cursor = Cursors.WaitCursor
                    MDIParent1.StatusInitial.Text = "Importing Loans..."
                    Application.DoEvents()

                    Dim counter As Integer
                    counter = 0

                    Dim introw As Integer
                    introw = .Rows.Count

                    Dim intcurrentrow As Integer

                    ProgressBar1.Value = 0

                    Dim strgl4 As String = ""
                    Dim LoanItem As New LOAN_PAYMENTS_ITEMS

                    Dim trandet As String = ""

                    ' Each line is saved before the next one is built, because the id for a line
                    ' is read right after its own insert and written back into that row.
                    For intcurrentrow = 0 To (.Rows.Count - 1) Step +1

                        Dim balance As Double = 0
                        ' The test uses the rounded value, so 0.004 rounds to 0 and adds no line,
                        ' but the debit stores the unrounded loan_balance.
                        balance = Math.Round(.Rows(intcurrentrow)("loan_balance"), 2)
                        If balance > 0 Then
                            Dim drTrandet As DataRow = myDataSetTranDet.Tables(0).NewRow

                            drTrandet("idtran") = IDTran
                            drTrandet("doc_num_loan") = .Rows(intcurrentrow)("doc_num")
                            drTrandet("idgl4") = .Rows(intcurrentrow)("idgl4")
                            drTrandet("idclient") = .Rows(intcurrentrow)("idclient")
                            drTrandet("client_code") = .Rows(intcurrentrow)("client_code")
                            drTrandet("account_name") = .Rows(intcurrentrow)("account_name")
                            drTrandet("gl4_code") = .Rows(intcurrentrow)("gl4_code")
                            drTrandet("gl4_name") = .Rows(intcurrentrow)("gl4_name")
                            drTrandet("debit") = .Rows(intcurrentrow)("loan_balance")
                            drTrandet("credit") = 0

                            ' The row must be in the table before Update, which is what sends it
                            ' to the database as an insert.
                            myDataSetTranDet.Tables(0).Rows.Add(drTrandet)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            ' When GetLastID returns 0, the detail line stays but is not linked to
                            ' its loan.
                            trandet = GetLastID()

                            If trandet = 0 Then
                            Else
                                TrandetLoanAdd(trandet, .Rows(intcurrentrow)("idloan"))
                            End If

                            ' Copies the new database id into the local row that was just added.
                            myBindingSourceTranDet.MoveLast()
                            drTrandet("idtrandet") = trandet

                        End If

                        Dim interest_fwd As Double = 0
                        ' Interest lines use the interest account that GetLoanInterest_ServiceFee
                        ' returns for the loan's GL account, not the loan's own account.
                        interest_fwd = Math.Round(.Rows(intcurrentrow)("interest_forward"), 2)

                        If interest_fwd > 0 Then

                            strgl4 = .Rows(intcurrentrow)("idgl4")
                            LoanItem = GetLoanInterest_ServiceFee(strgl4)

                            If LoanItem.Interest_id = "" Then
                                ' Jumping to svc skips only the interest line for this loan,
                                ' and the loan still counts toward the progress bar.
                                GoTo svc
                            End If

                            Dim drTrandet As DataRow = myDataSetTranDet.Tables(0).NewRow

                            drTrandet("idtran") = IDTran
                            drTrandet("doc_num_loan") = .Rows(intcurrentrow)("doc_num")
                            drTrandet("idgl4") = LoanItem.Interest_id
                            drTrandet("idclient") = .Rows(intcurrentrow)("idclient")
                            drTrandet("client_code") = .Rows(intcurrentrow)("client_code")
                            drTrandet("account_name") = .Rows(intcurrentrow)("account_name")
                            drTrandet("gl4_code") = LoanItem.Interest_code
                            drTrandet("gl4_name") = LoanItem.Interest_name
                            drTrandet("debit") = .Rows(intcurrentrow)("interest_forward")
                            drTrandet("credit") = 0

                            myDataSetTranDet.Tables(0).Rows.Add(drTrandet)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            trandet = GetLastID()

                            If trandet = 0 Then
                            Else
                                TrandetLoanAdd(trandet, .Rows(intcurrentrow)("idloan"))
                            End If

                            myBindingSourceTranDet.MoveLast()
                            drTrandet("idtrandet") = trandet

                        End If

' Reached by falling through from the interest block or by the jump when no interest account is
' found.
svc:
                        Dim service_fwd As Double = 0
                        service_fwd = Math.Round(.Rows(intcurrentrow)("service_forward"), 2)

                        If service_fwd > 0 Then

                            strgl4 = .Rows(intcurrentrow)("idgl4")
                            LoanItem = GetLoanInterest_ServiceFee(strgl4)

                            ' With no service fee account the line is skipped, but the loan still
                            ' counts toward the progress bar.
                            If LoanItem.Service_Fee_id = "" Then
                                GoTo nxt
                            End If

                            ' When CheckBoxNoServiceFee is checked, the empty Then branch adds no
                            ' service fee line for any loan.
                            If CheckBoxNoServiceFee.Checked = True Then
                            Else

                                Dim drTrandet As DataRow = myDataSetTranDet.Tables(0).NewRow

                                drTrandet("idtran") = IDTran
                                drTrandet("doc_num_loan") = .Rows(intcurrentrow)("doc_num")
                                drTrandet("idgl4") = LoanItem.Service_Fee_id
                                drTrandet("idclient") = .Rows(intcurrentrow)("idclient")
                                drTrandet("client_code") = .Rows(intcurrentrow)("client_code")
                                drTrandet("account_name") = .Rows(intcurrentrow)("account_name")
                                drTrandet("gl4_code") = LoanItem.Service_Fee_code
                                drTrandet("gl4_name") = LoanItem.Service_Fee_name
                                drTrandet("debit") = .Rows(intcurrentrow)("service_forward")
                                drTrandet("credit") = 0

                                myDataSetTranDet.Tables(0).Rows.Add(drTrandet)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                trandet = GetLastID()

                                If trandet = 0 Then
                                Else
                                    TrandetLoanAdd(trandet, .Rows(intcurrentrow)("idloan"))
                                End If

                                myBindingSourceTranDet.MoveLast()
                                drTrandet("idtrandet") = trandet

                            End If
                        End If

nxt:

                        Application.DoEvents()
                        ' The counter goes up once per loan, however many lines that loan
                        ' produced.
                        counter += 1

                        ' For 4 loans, the third gives 3 / 4 * 100 = 75, and the last gives 100;
                        ' fractions such as 33.33 are converted to a whole number.
                        ProgressBar1.Value = (counter / introw) * 100

                    Next

                    ' Totals are recomputed once, after every imported line has been added.
                    RefreshTotals()

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally also runs after the early Exit Sub statements inside Try, so the status
            ' shows "Done." even when the import was refused or cancelled.
            dt.Dispose()
            da.Dispose()
            sql.Dispose()

            MDIParent1.StatusInitial.Text = "Done."
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Lists the project's GL accounts marked subsidiary and debit, ordered by code; unlike the
    ''' import query, short_name is used only when it is neither null nor empty. If no account is
    ''' found, the combo keeps whatever binding it had before.
    ''' </summary>
    Private Sub FillData_Loans()
        Dim sql As New MySqlCommand

        Try
            sql.Connection = myConn
            ' Clearing the tables first makes the filled "account" table Tables(0), which the
            ' binding below reads.
            myDataSetAccount.Tables.Clear()

            'Load GL Accounts
            sql.CommandText = "SELECT idgl4, gl4_code, IF(IFNULL(short_name,'')='',gl4_name,short_name) as gl_name FROM gl4 " _
                & "WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_code"
            sql.Parameters.AddWithValue("@idproject", ProjectID)

            myDataSetAccount.Tables.Clear()
            myAdapterAccount.SelectCommand = sql
            myAdapterAccount.Fill(myDataSetAccount, "account")

            If myDataSetAccount.Tables(0).Rows.Count > 0 Then
                With ComboBoxLoanType
                    .DataSource = myDataSetAccount.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    ' Index 0 selects the account with the lowest gl4_code.
                    .SelectedIndex = 0
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonByName.CheckedChanged

    End Sub
    Private Sub ToolStripTextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        ' Single quotes are doubled so a quote in the search text cannot end the filter string
        ' early, and *, %, [ and ] are put in brackets so they match as plain text.
        Dim find As String = Trim(ToolStripTextBoxSearch.Text).Replace("'", "''")
        find = EscapeLikeValue(find)
        ' Matches the text anywhere in the client code, account name, loan document number or AR
        ' document number; an empty search gives the pattern %%, which matches any text.
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & Trim(find) & "%' OR account_name LIKE '%" & Trim(find) & "%' OR doc_num_loan LIKE '%" & Trim(find) & "%' OR doc_num_ar LIKE '%" & Trim(find) & "%'"
    End Sub

    ''' <summary>
    ''' Creates the transaction header, records the document number as used, then adds a detail
    ''' item. If an exception occurs before the header is saved, the header row is removed from
    ''' the local table.
    ''' </summary>
    Private Sub AddNewDocument_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        ' The row is created before Try so the Catch can check its RowState and remove it.
        Dim drTran As DataRow = myDataSetTran.Tables(0).NewRow
        Dim drDocnumUsed As DataRow

        Try
            If gbAdminStatus = True Or AddRight Then
            Else
                Exit Sub
            End If
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim docnum As String
            Dim iddocnum As String

            iddocnum = iddoc_num_pass
            docnum = doc_num_pass

            'Fill the necessary Fields:
            drTran("idproject") = ProjectID
            drTran("iddoc_num") = iddocnum
            drTran("idusers") = gsUserID
            drTran("iddoc_type") = DocType_ID
            ' The document date comes from GetForwardDate, while the creation date comes from
            ' GetServerDate.
            drTran("doc_date") = GetForwardDate()
            drTran("cancelled") = False
            drTran("posted") = False
            drTran("date_created") = GetServerDate()
            drTran("update_tag") = False
            drTran("summary") = False
            drTran("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(drTran)
            myBindingSourceTran.EndEdit()
            ' The header must be saved here so that GetLastID, called next, can return its id.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim newIdTran As String

            newIdTran = GetLastID()

            'Update DocNumberUsed 
            drDocnumUsed = myDataSetDocNumUsed.Tables(0).NewRow

            drDocnumUsed("iddoc_num") = iddocnum
            drDocnumUsed("doc_num") = docnum
            drDocnumUsed("idproject") = ProjectID
            drDocnumUsed("iddoc_type") = DocType_ID
            drDocnumUsed("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(drDocnumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            DocumentUsed(iddocnum)

            ' The detail item is added only after the header and the used document number have
            ' been handled.
            AddTrandetItem()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            If drTran.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(drTran)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Posting is done entirely by PostTran; focus then returns to the Add button for the next
    ''' document.
    ''' </summary>
    Private Sub ButtonPost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        btnAdd.Focus()
    End Sub
End Class
