' Edits the checks and detail lines of one cash disbursement check transaction, held in two data
' sets that are each bound through a binding source and saved through an adapter. The pickers for
' bank, check number and account register write into the row at the current binding-source
' position, so each routine acts on whichever row the user has selected. Linking a detail line to
' a check follows a fixed order: save the check, take its key from idcheck_out or GetLastID, copy
' that key into the line's idcheck, then sum the linked credits into check_amount. The picker and
' linking routines return without change once CheckBoxPosted is checked, and RefreshTotals
' rebuilds the displayed totals after each edit.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranCashDisbursementCheck
    Inherits System.Windows.Forms.Form

    '
    '
    '
    '

    Private Sub SelectBank_Our()
        ' Fills the bank fields of the current check row from the bank picker; nothing is saved to
        ' the database here.
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' With no rows, Position is -1 and Rows(Position) would throw, so both exits must come
            ' before any row access.
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If fSelectBank.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position).Item("idbank_our") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position).Item("bankname") = fSelectBank.bankname_return
                    .Rows(myBindingSourceCheck.Position).Item("idgl4") = fSelectBank.Idgl4_return
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Swaps the check number on the current check row, releasing the old number and marking the
    ''' new one as used inside one locked transaction.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Dim command As New MySqlCommand
        Try
            ' These exits happen before command.Connection is set, so Finally sees Nothing and
            ' sends no COMMIT for a transaction that was never opened.
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            'begin table lock
            command.Connection = myConn
            ' FOR UPDATE locks the check_out rows until the COMMIT in Finally, so releasing the
            ' old number, saving and marking the new number run under that lock.
            command.CommandText = "BEGIN; SELECT * FROM check_out FOR UPDATE"
            command.ExecuteNonQuery()
            ''
            Dim i_idcheck_num As String
            '
            fSelectCheckNumber.idbank_our_pass = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_our")
            ' The picker is filtered by the bank on the current row; if no bank was chosen yet,
            ' DBNull is passed.
            fSelectCheckNumber.show_check_batch_pass = CheckBoxShowBatchCheck.Checked
            '
            If fSelectCheckNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    ''revert previous used
                    If IsDBNull(.Rows(myBindingSourceCheck.Position).Item("idcheck_num")) = False Then
                        i_idcheck_num = .Rows(myBindingSourceCheck.Position).Item("idcheck_num")
                        ' The previous number is released before the new one is written, so
                        ' changing a check's number does not leave the old one marked as used.
                        ReSet_CheckUsed(i_idcheck_num)
                    End If
                    .Rows(myBindingSourceCheck.Position).Item("idcheck_num") = fSelectCheckNumber.idcheck_num_return
                    .Rows(myBindingSourceCheck.Position).Item("check_number") = fSelectCheckNumber.check_num_return
                    myBindingSourceCheck.EndEdit()
                    ' The row must be saved before its key is read below; a new check gets
                    ' idcheck_out only through this insert.
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))
                    '2
                    If IsDBNull(.Rows(myBindingSourceCheck.Position).Item("idcheck_out")) = True Then
                        ' Only a row that was just inserted lacks idcheck_out, so GetLastID is
                        ' read right after its Update.
                        .Rows(myBindingSourceCheck.Position).Item("idcheck_out") = GetLastID()
                    End If
                    Call Set_CheckUsed(fSelectCheckNumber.idcheck_num_return)
                    RefreshTotals()
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If command.Connection IsNot Nothing Then
                ' Runs after an OK, a cancel or an exception alike, and it is what ends the
                ' transaction and releases the lock.
                command.CommandText = "COMMIT;"
                command.ExecuteNonQuery()
            End If
            command.Dispose()
        End Try
    End Sub
    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub
    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub
    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub
    Private Sub dgvTranDet_Leave(sender As Object, e As EventArgs) Handles dgvTranDet.Leave
        Dim ii As Integer
        ' A line without idtrandet was never saved; Find returns only the first match, so at most
        ' one such line is dropped each time the grid loses focus.
        ii = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If ii >= 0 Then
            myBindingSourceTranDet.Position = ii
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub
    Private Sub dgvCheck_Leave(sender As Object, e As EventArgs) Handles dgvCheck.Leave
        Dim ii As Integer
        ' Same cleanup for the checks grid: the first unsaved check (no idcheck_out) is removed
        ' when focus leaves it.
        ii = myBindingSourceCheck.Find("idcheck_out", DBNull.Value)
        If ii >= 0 Then
            myBindingSourceCheck.Position = ii
            myBindingSourceCheck.RemoveCurrent()
        End If
    End Sub
    Private Sub RefreshTotals()
        Dim Total_Debit As Double
        Dim Total_Credit As Double
        Dim Total_Checks As Double
        ' All four boxes are reset first, so an empty table shows 0.00 rather than a stale total.
        TextBoxDifference.Text = FormatNumber(0, 2)
        TextBoxTotalDebit.Text = FormatNumber(0, 2)
        TextBoxTotalCredit.Text = FormatNumber(0, 2)
        ToolStripTextBoxTotalChecks.Text = FormatNumber(0, 2)
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Total_Debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
            Total_Credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
            ''
            TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
            TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
            ' Example: debit 1500.00 and credit 1200.50 give a difference of 299.50; a balanced
            ' transaction shows 0.00.
            TextBoxDifference.Text = FormatNumber(Total_Debit - Total_Credit, 2)
        End If
        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            ' Not rounded before display; FormatNumber shows it to two places.
            Total_Checks = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
            ToolStripTextBoxTotalChecks.Text = FormatNumber(Total_Checks, 2)
        End If
    End Sub
    ''' <summary>
    ''' Ties the current detail line to the current check and recomputes that check's amount from
    ''' the credits of every line carrying its key.
    ''' </summary>
    Private Sub UpdateChecks()
        '1
        If gbAdminStatus = False Then
            ' Admins skip the right check; other users need AddRight.
            If AddRight = False Then Exit Sub
        End If
        '2
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' The line must carry a positive credit, because the check amount is built only from
        ' credits.
        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit")) OrElse Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        '''
        Dim idclient_in As String = Nothing
        Dim account_name_in As String = Nothing
        Dim amount As Double = 0
        Dim check_type As String = Nothing
        Dim idcheck_in As String = Nothing
        Dim i_idcheck As String = Nothing
        Dim ii As Integer
        '
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            If IsDBNull(.Item("check_type")) = True Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Text)
                Exit Sub
            Else
                check_type = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("check_type")
            End If
            'Pass for re-updating later checks when sudden reposition of biding source to key events and key values
            If IsDBNull(.Item("idclient")) = False Then idclient_in = .Item("idclient")
            If IsDBNull(.Item("idcheck_in")) = False Then idcheck_in = .Item("idcheck_in")
        End With
        '''
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            If IsDBNull(.Item("idclient")) = True Then
                MsgBox("No client found.", MsgBoxStyle.Information, Text)
                Exit Sub
            Else
                ' In VB, comparing a String with Nothing is also true for an empty string, so both
                ' mean that the check has no client yet.
                If idclient_in = Nothing Then
                    idclient_in = .Item("idclient")
                Else
                    ' A check may serve only one client; a line for another client is refused.
                    If Not idclient_in = .Item("idclient") Then
                        MsgBox("Client is not the same.", MsgBoxStyle.Information, Text)
                        Exit Sub
                    End If
                End If
            End If
            account_name_in = .Item("account_name")
            ' The line records the check type of the check it is paid by.
            .Item("check_in") = check_type
        End With
        'First Check
        '''
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            .Item("idclient") = idclient_in
            .Item("account_name") = account_name_in
            ' Zero is only a placeholder for the save; the real amount is summed below.
            .Item("check_amount") = amount
            '
            myBindingSourceCheck.EndEdit()
            myAdapterCheck.Update(myDataSetCheck.Tables(0))
            'get the join check: the check's own key (idcheck_out), which the lines' idcheck holds. The
            'check adapter loads idcheck_in as NULL, so a check saved earlier has none yet, and after its
            'UPDATE the last insert id is stale.
            If IsDBNull(.Item("idcheck_out")) Then i_idcheck = GetLastID() Else i_idcheck = .Item("idcheck_out")
            ' Only the first link sets idcheck_in; later lines reuse the key already on the check.
            If idcheck_in = Nothing AndAlso i_idcheck <> 0 Then
                .Item("idcheck_in") = i_idcheck
                idcheck_in = i_idcheck
            End If
        End With
        'Second Tran Det
        '''
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            ' The line is changed in memory only; it is not saved in this routine.
            .Item("idcheck") = idcheck_in
        End With
        ''''''''''''''''''''''''''''''
        'Start Set of Amount - Depend on Item
        ''''''''''''''''''''''''''''''
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            If idcheck_in <> Nothing Then
                ii = myBindingSourceTranDet.Find("idcheck", idcheck_in)
                If ii >= 0 Then
                    ' Example: if lines with idcheck 17 carry credits 500 and 250, check_amount
                    ' becomes 750.
                    amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)
                    .Item("check_amount") = amount
                End If
            End If
        End With
        ''
        RefreshTotals()
    End Sub
    ''' <summary>
    ''' Recomputes the amount of the check whose idcheck_in matches, moving the check grid to that
    ''' row first.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then Exit Sub
        Dim ii As Integer
        Dim amount As Double
        Dim atstart As Boolean = myDataSetCheck.Tables(0).Rows.Count > 0
        ii = myBindingSourceCheck.Find("idcheck_in", idcheck_in)
        If ii >= 0 Then
            myBindingSourceCheck.Position = ii
            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                If idcheck_in <> Nothing Then
                    amount = 0
                    ' When no line carries the key any more, the sum is DBNull, so the amount
                    ' falls back to 0.
                    If IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)) = False Then amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in)
                    .Item("check_amount") = amount
                End If
            End With
        End If
        RefreshTotals()
    End Sub
    ''' <summary>
    ''' Ties the current detail line to an account register entry and keeps a link row between the
    ''' two by the line's key.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Dim xrow As Integer
        Dim lastID As String
        '
        Try
            'Check Rights
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            '
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            '
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' A line already tied to a check, an AR document, a loan document or a GL code is left
            ' alone; the grid's current row is expected to be the same row as the binding
            ' position.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub
            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                xrow = dgvTranDet.Rows.Count - 1
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = fSelectAccountRegister.doc_num_return
                    .Item("idgl4") = fSelectAccountRegister.Idgl4_return
                    .Item("idclient") = fSelectAccountRegister.idclient_return
                    .Item("client_code") = fSelectAccountRegister.client_code_return
                    .Item("account_name") = fSelectAccountRegister.client_name_return
                    .Item("gl4_code") = fSelectAccountRegister.gl4_code_return
                    .Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                    'just renew
                    .Item("idcheck") = DBNull.Value
                    .Item("doc_num_loan") = Nothing
                    ' Decided before the save, because only a line that was new has its key in
                    ' GetLastID afterwards.
                    Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                    myBindingSourceTranDet.EndEdit()
                    'must:
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    ' A line saved before keeps its own idtrandet: its save was an UPDATE, the last insert id is stale.
                    If isNewLine Then lastID = GetLastID() Else lastID = .Item("idtrandet") 'IDENTITY row inserted
                    '
                    If lastID <> 0 Then
                        ' The link is written only when a key was obtained.
                        TrandetAccountAdd(lastID, fSelectAccountRegister.idaccount_register_return)
                    End If
                    ' The key is written back and saved again so the in-memory row matches the
                    ' stored line.
                    .Item("idtrandet") = lastID
                    myBindingSourceTranDet.EndEdit()
                    'must:
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' Focus moves to the debit cell so the user enters the amount next.
                dgvTranDet.CurrentCell = dgvTranDet("debit", dgvTranDet.CurrentRow.Index)
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
