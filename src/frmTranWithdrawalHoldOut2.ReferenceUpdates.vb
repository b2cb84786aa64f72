' Edits the detail lines of a hold-out withdrawal document. It can delete the whole document, add
' a blank line, link a line to an account register or a posted loan, and total the debits and
' credits. Each editing path first checks rights (admin or AddRight), that a transaction is loaded
' (IDTran not 0) and that the document is not posted. Edits go through myBindingSourceTranDet into
' myDataSetTranDet, and myAdapterTranDet then writes them. After that, GetLastID supplies the
' database id that link records (TrandetAccountAdd, TrandetLoanAdd) need for newly inserted lines.
' The account path also works out the available balance and may append an admin-fee line.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranWithdrawalHoldOut2
    Inherits System.Windows.Forms.Form

    'DECLARE HOLD OUT

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        ' Guard order: rights, then posted state, then a loaded header row; any failed check
        ' leaves silently with nothing changed.
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            ' A posted document cannot be deleted from here.
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                System.Windows.Forms.Application.DoEvents()

                ' The document number is read before RemoveCurrent, because the bound text box
                ' shows another row, or none, once the current row is gone.
                Dim doc_num As String = TextBoxDocNumID.Text
                ' The row is removed from the dataset, the edit is committed, and the adapter then
                ' sends the delete to the database.
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' The document-number-used row is removed only when one exists.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                ' The row count is tested again after the removal, so RefreshData runs only when
                ' rows still remain.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                ' Marks the captured document number as free again.
                DocumentUnUsed(doc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            ' Any failure shows a message and is not rethrown. Steps already sent to the database
            ' stay applied.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click

        ' The toolbar button has no logic of its own and delegates to AddTrandetItem.
        AddTrandetItem()

    End Sub
    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs the full account selection and linking flow on the current detail line.
        UpdateAccountReference()
    End Sub

    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        ' A line whose idtrandet is still DBNull has never been saved. Find returns the first such
        ' line, or -1 when there is none, so at most one unsaved line is dropped each time the
        ' grid loses focus.
        Dim irow As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)

        If irow >= 0 Then
            myBindingSourceTranDet.Position = irow
            myBindingSourceTranDet.RemoveCurrent()
        End If

    End Sub

    Private Sub RefreshTotals()
        ' Both totals are reset to 0.00 first, so an empty table still shows zeros.
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True)

        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim dTotalDebit As Double
            Dim dTotalCredit As Double
            ' Compute sums each column over all rows. For debits of 100 and 50.5 the box shows
            ' 150.50, with the digit grouping of the current culture.
            dTotalDebit = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            dTotalCredit = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")
            TextBoxTotalDebit.Text = FormatNumber(dTotalDebit, 2, TriState.True, TriState.True)
            TextBoxTotalCredit.Text = FormatNumber(dTotalCredit, 2, TriState.True, TriState.True)
        End If
    End Sub
    ''' <summary>
    ''' Works on the current detail line only. It requires a credit above zero and a client, stores
    ''' the check ids on that line and then refreshes the totals.
    ''' </summary>
    Private Sub UpdateChecks()
        'ONLY SEARCH
        Dim account_name As String = Nothing
        Dim pay_amount As Double = 0
        Dim idcheck_in As String = Nothing
        Dim idcheck_out As String = Nothing
        Dim check_code As String = Nothing

        'ONLY SEARCH
        Dim idclient_Header As String = Nothing

        If Not gbAdminStatus Then
            If Not AddRight Then Exit Sub
        End If
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' Reads the table row at the binding position. This matches the bound line only while the
        ' binding source is neither sorted nor filtered.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim rowGL4 As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

        If IsDBNull(rowGL4("idclient")) Then
            MsgBox("No client found.", MsgBoxStyle.Information, Text)
            Exit Sub
        Else
            ' The first client seen is recorded. Any later line must have the same idclient, or
            ' the method stops.
            If idclient_Header = Nothing Then
                idclient_Header = rowGL4("idclient")
            Else
                If Not idclient_Header = rowGL4("idclient") Then
                    MsgBox("Client is not the same.", MsgBoxStyle.Information, Text)
                    Exit Sub
                End If
            End If
        End If

        ' Both check columns are written from the local ids, and the line stays unsaved here.
        account_name = rowGL4("account_name")
        rowGL4("check_in") = idcheck_in

        rowGL4 = Nothing

        'UPDATE CHECK_OUT
        Dim rowTranDet As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
        rowTranDet("idcheck") = idcheck_out
        rowTranDet = Nothing

        'UPDATE TOTAL DEBIT CREDIT
        RefreshTotals()
    End Sub

    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        ' With no check id nothing happens. Otherwise only the totals are recomputed.
        If idcheck_in = Nothing Then Exit Sub

        'UPDATE TOTAL DEBIT CREDIT
        RefreshTotals()
    End Sub


    ''' <summary>
    ''' Lets the user pick an account register and copies its details onto the current grid line.
    ''' The line is saved, linked to the register and the header client, and the balance labels are
    ''' refreshed. An admin-fee line may also be appended.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Try


            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' Cancelling the dialog leaves the line unchanged.
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Values are written through the grid row's cells, so they reach the bound data
                ' row, which EndEdit then commits.
                Dim iRow As DataGridViewRow = dgvTranDet.CurrentRow

                'delete other document
                If Not IsDBNull(iRow.Cells("doc_num_loan").Value) Then
                    ' A line carries either a loan link or an account link, so an existing loan
                    ' link is deleted before the account is assigned.
                    TrandetLoanDelete(iRow.Cells("idtrandet").Value)
                    iRow.Cells("doc_num_loan").Value = Nothing
                End If
                ' An account picked again replaces the line's old account link.
                If Not IsDBNull(iRow.Cells("doc_num_ar").Value) Then TrandetAccountDelete(iRow.Cells("idtrandet").Value)

                'insert current document
                iRow.Cells("idtran1").Value = IDTran
                ' Values returned by the dialog fill the line. Any check and loan reference is
                ' cleared and the debit is set to 0.
                iRow.Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                iRow.Cells("idaccount_register").Value = fSelectAccountRegister.idaccount_register_return
                iRow.Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                iRow.Cells("idclient").Value = fSelectAccountRegister.idclient_return
                iRow.Cells("client_code").Value = fSelectAccountRegister.client_code_return
                iRow.Cells("account_name").Value = fSelectAccountRegister.client_name_return
                iRow.Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                iRow.Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return
                iRow.Cells("idcheck").Value = DBNull.Value
                iRow.Cells("doc_num_loan").Value = Nothing
                iRow.Cells("debit").Value = 0

                'SAVE TRANDET FIRST
                individual_hold_out_amount = fSelectAccountRegister.holdout_return

                ' The header shows the chosen account's client, and Client_ID keeps its id for
                ' other code on the form.
                TextBoxClientCodeHead.Text = fSelectAccountRegister.client_code_return
                TextBoxClientNameHead.Text = fSelectAccountRegister.client_name_return
                Client_ID = fSelectAccountRegister.idclient_return

                ' This is decided before the save, because only a line that was DBNull before this
                ' save counts as newly inserted.
                Dim bNewTranDet As Boolean = IsDBNull(iRow.Cells("idtrandet").Value)
                myBindingSourceTranDet.EndEdit()
                ' The first save inserts or updates the line, so that a database id exists for the
                ' link record.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                'get last trandet id
                Dim strLastIDTranDet As String = GetLastID()
                ' A saved line, or a last id of 0, links the account register to the id already on
                ' the row.
                If bNewTranDet AndAlso Not strLastIDTranDet = 0 Then
                    ' A new line is linked with the id GetLastID reports after the insert.
                    TrandetAccountAdd(strLastIDTranDet, fSelectAccountRegister.idaccount_register_return)
                Else
                    TrandetAccountAdd(iRow.Cells("idtrandet").Value, fSelectAccountRegister.idaccount_register_return)
                End If

                ' The new id is written back to the row and saved again, so later deletes of the
                ' link find it on the line.
                If bNewTranDet Then iRow.Cells("idtrandet").Value = strLastIDTranDet
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                iRow = Nothing
                ' Focus moves to the debit cell of the same line, ready for the amount.
                dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)

                'DISPLAY ACCOUNT BALANCE
                Dim available_balance As Double

                available_balance = 0

                ' The raw register balance goes to LabelBalance before any holds are taken off.
                available_balance = Get_Client_Account_Balance(fSelectAccountRegister.idaccount_register_return)
                LabelBalance.Text = FormatNumber(available_balance, 2, TriState.True, TriState.True)

                ' The general hold for the GL account is read as well.
                hold_out_amount = Get_HoldOutAmount(fSelectAccountRegister.Idgl4_return)
                ' Available = balance minus (general hold + this account's hold), rounded to
                ' cents. For example, 1,000.00 − (200.00 + 50.00) = 750.00. Holds above the
                ' balance give 0, never a negative value.
                Me.available_balance = Math.Round(available_balance - (hold_out_amount + individual_hold_out_amount), 2)
                If Me.available_balance < 0 Then Me.available_balance = 0
                LabelAvailableBalance.Text = FormatNumber(Me.available_balance, 2, TriState.True, TriState.True)

                'FILL-UP DATA CLIENT DETAILS
                FillDataClientImage()

                'ADD ADMIN FEE
                Dim rowAdminFee As ModuleStructures.GL_INFO = GetAdminFee()
                ' No admin-fee line until an admin-fee account is set (Admin Fee button), and none
                ' when the document already has one.
                If rowAdminFee.idgl4 = "" Then Exit Sub
                ' The Find on idgl4 stops a second admin-fee line when one is already on the
                ' document.
                If myBindingSourceTranDet.Find("idgl4", rowAdminFee.idgl4) >= 0 Then Exit Sub
                ' The admin-fee line starts with zero amounts. It is saved, and then its database
                ' id is read and written onto it.
                Dim rowNew As DataRow = myDataSetTranDet.Tables(0).NewRow
                rowNew("idtran") = IDTran
                rowNew("idgl4") = rowAdminFee.idgl4
                rowNew("gl4_code") = rowAdminFee.gl4_code
                rowNew("gl4_name") = rowAdminFee.gl4_name
                rowNew("debit") = 0
                rowNew("credit") = 0
                myDataSetTranDet.Tables(0).Rows.Add(rowNew)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                'UPDATE TRANDET ID
                Dim strLastID As String = GetLastID()

                ' This relies on the new row being last in binding order, so that MoveLast selects
                ' it.
                myBindingSourceTranDet.MoveLast()
                myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = strLastID
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

        Catch ex As Exception
            ' Errors are only shown, and steps already saved stay saved.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Links the current line to a posted loan release. It then appends interest and service-fee
    ''' lines for that loan's GL account, each saved and linked to the same loan.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Dim tblDocNumUsed As New DataTable
        Dim adpSearch As New MySqlDataAdapter
        Dim SQLcom As New MySqlCommand
        Try

            Dim iLastposition As Integer

            Dim idgl4 As String

            'LOAN POSTED STRUCTURE
            Dim structLoan_interest_servicefee As LOAN_PAYMENTS_ITEMS

            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub


            ' A line that already carries a check is not relinked to a loan.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then Exit Sub

            'Get LOAN NUMBER
            If fSelectLoanPostedRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Index of the last grid row, used later to tell whether the current line is the
                ' last one.
                iLastposition = dgvTranDet.Rows.Count - 1

                'LOAN
                Dim rowTranDetLoan As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                ' A dialog that returns OK without a loan id changes nothing.
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub

                'delete other document
                If Not IsDBNull(rowTranDetLoan("doc_num_ar")) Then
                    ' The account link is removed, because the line now carries the loan instead.
                    TrandetAccountDelete(rowTranDetLoan("idtrandet"))
                    rowTranDetLoan("doc_num_ar") = Nothing
                End If


                'insert current document
                rowTranDetLoan("idtran") = IDTran
                rowTranDetLoan("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                rowTranDetLoan("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                rowTranDetLoan("idclient") = fSelectLoanPostedRelease.Idclient_return
                rowTranDetLoan("client_code") = fSelectLoanPostedRelease.client_code_return
                rowTranDetLoan("account_name") = fSelectLoanPostedRelease.client_name_return
                rowTranDetLoan("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                rowTranDetLoan("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                rowTranDetLoan("debit") = 0
                rowTranDetLoan("credit") = 0

                myBindingSourceTranDet.EndEdit()
                ' This save gives a new line its database id before the loan link is added.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                Dim strLastID As String = GetLastID()

                ' If GetLastID returns 0, the link falls back to the id already on the row.
                If Not strLastID = 0 Then
                    TrandetLoanAdd(strLastID, fSelectLoanPostedRelease.Idloan_return)
                Else
                    TrandetLoanAdd(rowTranDetLoan("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                End If

                ' Only when the current line is the last grid row is its id replaced with the last
                ' inserted id, since only that line can be the one just inserted.
                If iLastposition = myBindingSourceTranDet.Position Then
                    rowTranDetLoan("idtrandet") = strLastID
                End If
                'UPDATE TRANDET ID IN TRANDET LOAN

                rowTranDetLoan = Nothing

                'INSERT LOAN INTEREST AND SERVICE FEE
                idgl4 = ""
                'LOAN INTEREST AND SERVICE FEE
                idgl4 = fSelectLoanPostedRelease.Idgl4_return

                ' An empty interest or service-fee code means that charge has no GL account, and
                ' its line is skipped.
                structLoan_interest_servicefee = GetLoanInterest_ServiceFee(idgl4)
                Dim rowNew As DataRow
                'FOR INTEREST
                If Not structLoan_interest_servicefee.Interest_code = "" Then
                    ' The interest line copies the loan's client and document number, with zero
                    ' amounts.
                    rowNew = myDataSetTranDet.Tables(0).NewRow
                    rowNew("idtran") = IDTran
                    rowNew("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    rowNew("idgl4") = structLoan_interest_servicefee.Interest_id
                    rowNew("idclient") = fSelectLoanPostedRelease.Idclient_return
                    rowNew("client_code") = fSelectLoanPostedRelease.client_code_return
                    rowNew("account_name") = fSelectLoanPostedRelease.client_name_return
                    rowNew("gl4_code") = structLoan_interest_servicefee.Interest_code
                    rowNew("gl4_name") = structLoan_interest_servicefee.Interest_name
                    rowNew("debit") = 0
                    rowNew("credit") = 0
                    myDataSetTranDet.Tables(0).Rows.Add(rowNew)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    'UPDATE TRANDET ID IN TRANDET LOAN

                    myBindingSourceTranDet.MoveLast()
                    ' After the save, the last row in binding order is taken to be the interest
                    ' line just added.
                    Dim rowItem As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                    Dim strLastIDInterest As String = GetLastID()

                    myBindingSourceTranDet.MoveLast()

                    ' Same rule as for the main line: a last id of 0 falls back to the row's own
                    ' id.
                    If Not strLastIDInterest = 0 Then
                        TrandetLoanAdd(strLastIDInterest, fSelectLoanPostedRelease.Idloan_return)
                    Else
                        TrandetLoanAdd(rowItem("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                    End If
                    rowItem("idtrandet") = strLastIDInterest
                    rowItem = Nothing
                    'UPDATE TRANDET ID IN TRANDET LOAN
                End If
                'FOR SERVICE_FEE
                If Not structLoan_interest_servicefee.Service_Fee_code = "" Then
                    ' The service-fee line follows the same add, save, read-id and link steps as
                    ' the interest line.
                    rowNew = myDataSetTranDet.Tables(0).NewRow
                    rowNew = myDataSetTranDet.Tables(0).NewRow
                    rowNew("idtran") = IDTran
                    rowNew("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    rowNew("idgl4") = structLoan_interest_servicefee.Service_Fee_id
                    rowNew("idclient") = fSelectLoanPostedRelease.Idclient_return
                    rowNew("client_code") = fSelectLoanPostedRelease.client_code_return
                    rowNew("account_name") = fSelectLoanPostedRelease.client_name_return
                    rowNew("gl4_code") = structLoan_interest_servicefee.Service_Fee_code
                    rowNew("gl4_name") = structLoan_interest_servicefee.Service_Fee_name
                    rowNew("debit") = 0
                    rowNew("credit") = 0
                    myDataSetTranDet.Tables(0).Rows.Add(rowNew)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    'UPDATE TRANDET ID IN TRANDET LOAN

                    myBindingSourceTranDet.MoveLast()
                    Dim rowItem As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                    Dim strLastIDServiceFee As String = GetLastID()

                    myBindingSourceTranDet.MoveLast()

                    ' The link falls back to the row's own id when GetLastID returns 0.
                    If Not strLastIDServiceFee = 0 Then
                        TrandetLoanAdd(strLastIDServiceFee, fSelectLoanPostedRelease.Idloan_return)
                    Else
                        TrandetLoanAdd(rowItem("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                    End If
                    rowItem("idtrandet") = strLastIDServiceFee
                    rowItem = Nothing
                    'UPDATE TRANDET ID IN TRANDET LOAN
                End If
                'END FOR SERVICE_FEE
                'END LOAN INTEREST AND SERVICE FEE

                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally disposes the three local ADO objects whether or not an error occurred.
            tblDocNumUsed.Dispose()
            adpSearch.Dispose()
            SQLcom.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Appends a blank detail line with zero amounts, in memory only. The account path later saves
    ''' it, and the grid's Leave handler drops it if it is still unsaved.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' A line is added only while the grid shows no rows.
            If dgvTranDet.RowCount >= 1 Then Exit Sub


            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                ' No new line while the last line still has no GL account.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) Then
                    Exit Sub
                End If
            End If

            'Add to dataset
            Dim rowNew As DataRow
            rowNew = myDataSetTranDet.Tables(0).NewRow
            rowNew("idtran") = IDTran
            ' The string "0" is converted to the column's type when it is assigned.
            rowNew("debit") = "0"
            rowNew("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(rowNew)
            myBindingSourceTranDet.MoveLast()

            ' Focus goes to the doc_num_ar cell so the account reference can be chosen next.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_ar", dgvTranDet.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
