' Attaches a chosen loan release to the blank current line of a journal voucher, then appends one
' detail line for each open charge of that loan's charge type, saving the detail table to MySQL
' after each step. It checks rights, posting state and that the line is blank, shows the selection
' dialog, writes the release as a debit, and then loops over loan_charges to compute each amount
' and build a row. Each insert is followed by an adapter Update and a GetLastID call, whose result
' is written back as idtrandet and used to link the row to the loan or to the client's account
' register, so that order must be kept. The remaining methods open a help or hot-key page as an
' MDI child, reusing one already open under the same title.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranPurchaseJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All edits go to dgvTranDet.CurrentRow and the shared myDataSetTranDet table through
    ''' myBindingSourceTranDet and myAdapterTranDet; the three local objects are only for the
    ''' charges query and are disposed in Finally.
    ''' </summary>
    Private Sub UpdateLoanNewRelease_Old()
        Dim myDataTableTerms As New DataTable
        Dim myAdapterTerms As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Dim iRow As Integer
        Dim charges_percent As Double
        Dim charges_percentagedec As Decimal
        Dim charges_debit As Boolean
        Dim charges_idgl4 As String
        Dim charge_amount As Double
        Dim terms As Integer
        Dim newRow As DataRow
        Dim _Loan_idtrandet1 As String
        Dim aData As ModuleStructures.ACCOUNT_REGISTER_ITEMS
        Dim newRow2 As DataRow
        Dim _Loan_idtrandet2 As String

        Try
            ' Stops unless the user is an administrator or holds add rights; an unsaved voucher
            ' (IDTran 0), a posted voucher or an empty detail grid also stop here with nothing
            ' changed.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' The selected line must be wholly blank (no check, AR document, loan document or GL
            ' code), so a linked line is never overwritten.
            If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row.Item("idcheck")) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub

            ' Nothing is written unless the dialog returns OK; any Exit Sub inside the Try still
            ' runs Finally, so the wait cursor is reset.
            If fSelectLoanNewRelease.ShowDialog = DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                With dgvTranDet.CurrentRow
                    ' With no loan chosen the row is left untouched.
                    If fSelectLoanNewRelease.Idloan_return = Nothing Then
                        Exit Sub
                    End If

                    .Cells("idtran1").Value = IDTran
                    .Cells("idloan").Value = fSelectLoanNewRelease.Idloan_return
                    .Cells("doc_num_loan").Value = fSelectLoanNewRelease.doc_num_return

                    .Cells("idloan").Value = fSelectLoanNewRelease.Idloan_return
                    .Cells("idgl4").Value = fSelectLoanNewRelease.Idgl4_return
                    .Cells("idclient").Value = fSelectLoanNewRelease.Idclient_return
                    .Cells("client_code").Value = fSelectLoanNewRelease.client_code_return
                    .Cells("account_name").Value = fSelectLoanNewRelease.client_name_return
                    .Cells("gl4_code").Value = fSelectLoanNewRelease.gl4_code_return
                    .Cells("gl4_name").Value = fSelectLoanNewRelease.gl4_name_return

                    '' UPDATE NEWRELEASE DEBIT
                    .Cells("debit").Value = fSelectLoanNewRelease.Loan_Amount_return
                    .Cells("credit").Value = 0
                    ' The release line is saved before GetLastID is read, and the returned value
                    ' is then treated as this line's id; the row is saved a second time once that
                    ' id is written back.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    _Loan_idtrandet1 = GetLastID()

                    ' A zero id skips the loan link, but the zero is still written to idtrandet.
                    If _Loan_idtrandet1 <> 0 Then
                        TrandetLoanAdd(_Loan_idtrandet1, fSelectLoanNewRelease.Idloan_return)
                    End If

                    .Cells("idtrandet").Value = _Loan_idtrandet1

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With

                ' The index is kept now because each charge row added below calls MoveLast, which
                ' moves the grid's current position away from the release line.
                Dim releaseRowIndex As Integer = dgvTranDet.CurrentRow.Index
                Dim data As New ModuleStructures.GL_INFO
                ' interest_code and service_code come from the release's own GL account and decide
                ' which charges are treated as this loan's interest or service charges.
                data = GetGLCodeName(fSelectLoanNewRelease.Idgl4_return)

                Dim interest_code As String = data.interest_code
                Dim service_code As String = data.service_code

                Dim idLoan_Charges_type As String = fSelectLoanNewRelease.idLoan_Charges_type_return
                myCommand.Connection = myConn
                ' Only open charges (closed='0') of the charge type chosen in the dialog are read;
                ' with none, the loop is skipped and only the release line is added.
                myCommand.CommandText = "SELECT idgl4, percentage, percent, amount, debit" _
                & " FROM loan_charges WHERE idloan_charges_type=@idloan_charges_type" _
                & " AND closed='0' "
                myCommand.Parameters.AddWithValue("@idloan_charges_type", idLoan_Charges_type)
                myDataTableTerms.Clear()
                myAdapterTerms.SelectCommand = myCommand
                myAdapterTerms.Fill(myDataTableTerms)
                With myDataTableTerms
                    If .Rows.Count > 0 Then
                        For iRow = 0 To .Rows.Count - 1
                            ' Every working value is reset at the top of each pass so nothing
                            ' carries over from the previous charge.
                            charge_amount = 0
                            charges_percentagedec = CDec(0)
                            charges_percent = 0
                            charges_debit = False
                            charges_idgl4 = ""
                            terms = 0
                            charges_debit = CBool(.Rows(iRow)("debit"))
                            charges_idgl4 = CStr(.Rows(iRow)("idgl4"))
                            terms = CInt(fSelectLoanNewRelease.terms_return)

                            ' charges_percent holds the loan amount, the base that percentage
                            ' charges are taken from.
                            charges_percent = CDbl(fSelectLoanNewRelease.Loan_Amount_return)

                            ' Example: percent 2.5 gives 0.025, so a 10,000.00 loan gives a charge
                            ' of 250.00; the rate is rounded to four places first, so 1.23456
                            ' becomes 0.0123. Non-percentage charges use the amount column rounded
                            ' to cents.
                            charges_percentagedec = System.Math.Round(CDec(.Rows(iRow)("percent")) / 100, 4)
                            If CBool(.Rows(iRow)("percentage")) = True Then
                                charge_amount = Math.Round(charges_percent * CDbl(charges_percentagedec), 2)
                            Else
                                charge_amount = Math.Round(CDbl(.Rows(iRow)("amount")), 2)
                            End If

                            data = GetGLCodeName(CStr(.Rows(iRow)("idgl4")))
                            ' The GL account's own debit flag picks the branch: when set, a plain
                            ' GL line is added; otherwise the line may be tied to the client's
                            ' account register. The charge row's debit flag separately decides
                            ' whether the amount goes to debit or credit.
                            If CBool(data.debit) Then
                                '' ADD GLCODE ================================================================================================================================================
                                newRow = myDataSetTranDet.Tables(0).NewRow
                                newRow = myDataSetTranDet.Tables(0).NewRow
                                newRow("idtran") = IDTran

                                ' This row is never tied to an AR document; the loan document
                                ' number is set on every such line, while idloan is set only for
                                ' interest or service charges.
                                newRow("doc_num_ar") = Nothing

                                newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return


                                newRow("idgl4") = .Rows(iRow)("idgl4")
                                newRow("idclient") = fSelectLoanNewRelease.Idclient_return
                                newRow("client_code") = fSelectLoanNewRelease.client_code_return
                                newRow("account_name") = fSelectLoanNewRelease.client_name_return
                                newRow("gl4_code") = data.gl4_code
                                newRow("gl4_name") = data.gl4_name

                                '--------------------------------------------------------------------------------------------------------------------------------------------------
                                If interest_code <> "" Then
                                    ' Interest is multiplied by the loan terms: 2.5% on 10,000.00
                                    ' over 12 terms becomes 3,000.00 instead of 250.00.
                                    If charges_idgl4 = interest_code Then
                                        newRow("idloan") = fSelectLoanNewRelease.Idloan_return
                                        newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        If CBool(.Rows(iRow)("percentage")) = True Then
                                            charge_amount = Math.Round(charges_percent * CDbl(charges_percentagedec) * terms, 2)
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(iRow)("amount")), 2)
                                        End If
                                    End If

                                End If
                                ' A service charge keeps the amount worked out above and is only
                                ' tagged with the loan and its document number.
                                If service_code <> "" Then
                                    If charges_idgl4 = service_code Then
                                        newRow("idloan") = fSelectLoanNewRelease.Idloan_return
                                        newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                    End If
                                End If
                                '--------------------------------------------------------------------------------------------------------------------------------------------------

                                If charges_debit Then
                                    newRow("debit") = charge_amount
                                    newRow("credit") = 0
                                Else
                                    newRow("debit") = 0
                                    newRow("credit") = charge_amount
                                End If

                                newRow("idcheck") = DBNull.Value
                                ' Adding to the shared table makes the grid show the row and lets
                                ' the adapter's Update insert it.
                                myDataSetTranDet.Tables(0).Rows.Add(newRow)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                ' newRow stays the row just added, wherever a sorted grid shows it.
                                myBindingSourceTranDet.MoveLast()

                                ' GET FIRST trandetID 
                                _Loan_idtrandet1 = GetLastID()

                                ' UPDATE idtrandet
                                If _Loan_idtrandet1 <> 0 Then
                                    TrandetLoanAdd(_Loan_idtrandet1, fSelectLoanNewRelease.Idloan_return)
                                End If
                                ' TrandetLoanAdd runs for every line in this branch, not only
                                ' interest or service ones, and the id is written back even when
                                ' zero before the second Update stores it.
                                newRow("idtrandet") = _Loan_idtrandet1
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                newRow = Nothing
                            Else

                                '' ADD INTEREST RECEIVABLE CHARGES ================================================================================================================================================
                                aData = New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                ' The register entry is looked up only when the GL account is
                                ' flagged as an account; otherwise aData stays a new empty
                                ' structure and the loan tagging below applies.
                                If CBool(data.account) Then
                                    aData = Get_AccountRegister(fSelectLoanNewRelease.Idclient_return, CStr(.Rows(iRow)("idgl4")))
                                End If

                                newRow2 = myDataSetTranDet.Tables(0).NewRow
                                newRow2 = myDataSetTranDet.Tables(0).NewRow
                                newRow2("idtran") = IDTran
                                ' When a register document is found the row is tied to that
                                ' register entry, and the multiplication by terms is not applied,
                                ' so charge_amount keeps the value computed at the top of the
                                ' pass.
                                If aData.doc_num <> Nothing Then
                                    newRow2("idaccount_register") = aData.idaccount_register
                                    newRow2("doc_num_ar") = aData.doc_num
                                Else
                                    '-----------------------------------------------------------------------------------------------------------------------------------
                                    If interest_code <> "" Then
                                        If charges_idgl4 = interest_code Then
                                            newRow2("idloan") = fSelectLoanNewRelease.Idloan_return
                                            newRow2("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                            If CBool(.Rows(iRow)("percentage")) Then
                                                charge_amount = Math.Round(charges_percent * CDbl(charges_percentagedec) * terms, 2)
                                            Else
                                                charge_amount = Math.Round(CDbl(.Rows(iRow)("amount")), 2)
                                            End If
                                        End If
                                    End If

                                    If service_code <> "" Then
                                        If charges_idgl4 = service_code Then
                                            newRow2("idloan") = fSelectLoanNewRelease.Idloan_return
                                            newRow2("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        End If
                                    End If
                                    '-----------------------------------------------------------------------------------------------------------------------------------
                                End If

                                newRow2("idgl4") = .Rows(iRow)("idgl4")
                                newRow2("idclient") = fSelectLoanNewRelease.Idclient_return
                                newRow2("client_code") = fSelectLoanNewRelease.client_code_return
                                newRow2("account_name") = fSelectLoanNewRelease.client_name_return
                                newRow2("gl4_code") = data.gl4_code
                                newRow2("gl4_name") = data.gl4_name

                                If CBool(.Rows(iRow)("debit")) Then
                                    newRow2("debit") = charge_amount
                                    newRow2("credit") = 0
                                Else
                                    newRow2("debit") = 0
                                    newRow2("credit") = charge_amount
                                End If

                                newRow2("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(newRow2)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                myBindingSourceTranDet.MoveLast()

                                ' Read right after the Update and treated as this row's id; it is
                                ' linked to the account register when one was found, otherwise to
                                ' the loan for interest or service charges.
                                _Loan_idtrandet2 = GetLastID()

                                If aData.idaccount_register <> Nothing Then
                                    ' UPDATE idtrandet
                                    If _Loan_idtrandet2 <> 0 Then
                                        TrandetAccountAdd(_Loan_idtrandet2, aData.idaccount_register)
                                    End If
                                Else
                                    If interest_code <> "" Then
                                        If charges_idgl4 = interest_code Then
                                            ' newRow3 refers to the same DataRow as newRow2, so
                                            ' setting idtrandet here changes newRow2 itself.
                                            Dim newRow3 As DataRow = newRow2
                                            ' UPDATE idtrandet
                                            If _Loan_idtrandet2 <> 0 Then
                                                TrandetLoanAdd(_Loan_idtrandet2, fSelectLoanNewRelease.Idloan_return)
                                            End If
                                            newRow3("idtrandet") = _Loan_idtrandet2
                                            myBindingSourceTranDet.EndEdit()
                                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                            newRow3 = Nothing
                                        End If
                                    End If

                                    If service_code <> "" Then
                                        If charges_idgl4 = service_code Then
                                            Dim newRow3 As DataRow = newRow2
                                            ' UPDATE idtrandet
                                            If _Loan_idtrandet2 <> 0 Then
                                                TrandetLoanAdd(_Loan_idtrandet2, fSelectLoanNewRelease.Idloan_return)
                                            End If
                                            newRow3("idtrandet") = _Loan_idtrandet2
                                            myBindingSourceTranDet.EndEdit()
                                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                            newRow3 = Nothing
                                        End If
                                    End If
                                    '-----------------------------------------------------------------------------------------------------------------------------------
                                End If


                                ' Set for every path, including rows linked to neither register
                                ' nor loan, and stored by the Update that follows.
                                newRow2("idtrandet") = _Loan_idtrandet2
                                newRow2 = Nothing

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End If
                        Next
                    End If
                End With

                ' Returns the grid focus to the credit cell of the release line once all charge
                ' rows are in.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", releaseRowIndex)

                ' Totals are recomputed once, after the last line is added.
                RefreshTotals()
            End If

        Catch ex As Exception
            ' A failure ends the loop where it is; rows already sent by earlier Update calls are
            ' not rolled back here.
            MsgBox(ex.Message)
        Finally
            ' Only the query objects made in this method are disposed; the shared connection
            ' myConn is not closed here.
            myDataTableTerms.Dispose()
            myAdapterTerms.Dispose()
            myCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripButtonLoanReleased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoanReleased.Click
        ' The toolbar button runs UpdateLoanNewRelease.
        UpdateLoanNewRelease()
    End Sub


    ''' <summary>
    ''' Looks for an open MDI child titled exactly "Help - Journal Voucher" and brings it forward;
    ''' only when none exists is a new frmHelp created with that same title, so later calls find and
    ''' reuse it.
    ''' </summary>
    Private Sub F1Help()
        Try
            Dim frmChild As Form
            For Each frmChild In MDIParent1.MdiChildren
                If frmChild.Text = "Help - Journal Voucher" Then
                    frmChild.BringToFront()
                    Exit Sub
                End If
            Next
            ' //ELSE OPEN A NEW ONE//
            Dim f As New frmHelp
            ' The path is built from Application.StartupPath, so the manual folder is expected
            ' beside the executable.
            f.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Journal Voucher.html"
            f.Text = "Help - Journal Voucher"
            f.MdiParent = MDIParent1
            f.Show()
            f.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same reuse-by-title pattern as F1Help, showing the hot-keys page under the title "Collection
    ''' Hot Keys".
    ''' </summary>
    Private Sub HotKeys()
        Dim frmChild As Form
        For Each frmChild In MDIParent1.MdiChildren
            If frmChild.Text = "Collection Hot Keys" Then
                frmChild.BringToFront()
                Exit Sub
            End If
        Next
        ' //ELSE OPEN A NEW ONE//
        Dim f As New frmHelp
        f.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        f.Text = "Collection Hot Keys"
        f.MdiParent = MDIParent1
        f.Show()
        f.Focus()
        ' Focus is passed on to the embedded browser so keyboard input goes to the page.
        f.WebBrowser1.Focus()
    End Sub

    ''' <summary>
    ''' The help and hot-key toolbar buttons only forward to these methods.
    ''' </summary>
    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub
End Class
