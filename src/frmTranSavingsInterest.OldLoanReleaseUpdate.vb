' Links a loan release to a journal voucher's detail grid, adds a row for each charge, and handles
' the form's help and explanation-box events. The loan routine opens a loan picker and writes the
' chosen loan as a debit into the current, still-empty detail row. It then reads the open charges
' for that loan's charge type and appends one detail row per charge. Every row goes through the
' same sequence: EndEdit, then myAdapterTranDet.Update, then GetLastID, then a link call, so each
' step depends on the previous one having saved. The help routines reuse an open MDI child found
' by its window title, or else create a new frmHelp.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranSavingsInterest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exit, including errors, passes through Finally, which disposes the data objects and
    ''' restores the default cursor.
    ''' </summary>
    Private Sub UpdateLoanNewRelease_Old()

        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cm As New MySqlCommand

        Try
            ' Only users with admin status or AddRight continue; anyone else returns silently with
            ' no message.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' The voucher header must already be saved (a nonzero IDTran) and not posted, or
            ' nothing is changed.
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' The current row must have no check, account-register document, loan document or GL
            ' code, so a row already in use is never overwritten.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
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

            ' Only an OK result goes on, and every value written below comes from the dialog's
            ' *_return properties.
            If Me.fSelectLoanNewRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the database work blocks the UI
                ' thread.
                Application.DoEvents()

                With dgvTranDet.CurrentRow

                    ' If no loan was chosen, the routine returns here and Finally still resets the
                    ' cursor.
                    If fSelectLoanNewRelease.Idloan_return = Nothing Then
                        Exit Sub
                    End If

                    .Cells("idtran1").Value = IDTran
                    .Cells("idloan").Value = fSelectLoanNewRelease.Idloan_return
                    .Cells("doc_num_loan").Value = fSelectLoanNewRelease.doc_num_return

                    'same code string frmSelectLoanNewRelease
                    .Cells("idloan").Value = fSelectLoanNewRelease.Idloan_return
                    .Cells("idgl4").Value = fSelectLoanNewRelease.Idgl4_return
                    .Cells("idclient").Value = fSelectLoanNewRelease.Idclient_return
                    .Cells("client_code").Value = fSelectLoanNewRelease.client_code_return
                    .Cells("account_name").Value = fSelectLoanNewRelease.client_name_return
                    .Cells("gl4_code").Value = fSelectLoanNewRelease.gl4_code_return
                    .Cells("gl4_name").Value = fSelectLoanNewRelease.gl4_name_return

                    ' The full loan amount goes on the debit side of this first row and the credit
                    ' is set to zero.
                    .Cells("debit").Value = fSelectLoanNewRelease.Loan_Amount_return
                    .Cells("credit").Value = 0

                    ' EndEdit pushes the grid edit into the DataTable so the adapter Update writes
                    ' it to the database before GetLastID is read.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    Dim LastID As String = GetLastID()
                    ' A zero id skips the loan link, but the value is still stored in idtrandet
                    ' below.
                    If LastID <> 0 Then
                        TrandetLoanAdd(LastID, fSelectLoanNewRelease.Idloan_return)
                    End If

                    .Cells("idtrandet").Value = LastID

                    ' A second save is needed because idtrandet was set after the first Update.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With

                Dim m As GL_INFO

                Dim sGl4Code As String
                Dim sInterestcode As String

                ' The loan GL's interest_code and service_code are how the loop below recognises
                ' the interest and service-charge lines among the charges.
                m = GetGLCodeName(fSelectLoanNewRelease.Idgl4_return)
                sInterestcode = m.interest_code
                sGl4Code = m.service_code

                Dim sIdLoan_Charges_Type As String = fSelectLoanNewRelease.idLoan_Charges_type_return

                'load loan charges
                cm.Connection = myConn
                ' Only charges of the loan's charge type with closed='0' are loaded, and each one
                ' yields one new detail row.
                cm.CommandText = "SELECT idgl4, " _
                & "percentage, " _
                & "percent, " _
                & "amount, " _
                & "debit " _
                & "FROM loan_charges " _
                & "WHERE idloan_charges_type=@idloan_charges_type " _
                & "AND closed='0' "
                cm.Parameters.AddWithValue("@idloan_charges_type", sIdLoan_Charges_Type)
                dt.Clear()
                da.SelectCommand = cm
                da.Fill(dt)
                With dt
                    If .Rows.Count > 0 Then

                        Dim iTotalrows As Integer = .Rows.Count - 1
                        Dim i As Integer

                        For i = 0 To iTotalrows

                            Dim AmountCharge As Double = 0
                            Dim Percent As Decimal = 0
                            Dim PrincipalAmount As Double = 0
                            Dim LoanChargeDebit As Boolean = 0
                            Dim sChargeIdgl4 As String = ""
                            Dim iTerms As Integer = 0

                            ' The charge row's own debit flag, not the GL's, later decides which
                            ' side the amount goes on.
                            LoanChargeDebit = .Rows(i)("debit")
                            sChargeIdgl4 = .Rows(i)("idgl4")
                            iTerms = fSelectLoanNewRelease.terms_return
                            PrincipalAmount = fSelectLoanNewRelease.Loan_Amount_return
                            ' The stored percent is a whole-number rate, so 2.5 becomes 0.025,
                            ' rounded to four decimals.
                            Percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)

                            ' With the percentage flag set, the amount is principal times rate
                            ' (10000 × 0.025 = 250.00); otherwise the fixed amount is rounded to
                            ' cents.
                            If .Rows(i)("percentage") Then
                                AmountCharge = Math.Round((PrincipalAmount * Percent), 2)
                            Else
                                AmountCharge = Math.Round(CDbl(.Rows(i)("amount")), 2)
                            End If

                            'check real auto find code
                            Dim gl As GL_INFO
                            ' The charge's GL info picks the branch: a debit-type GL goes here,
                            ' and every other GL takes the account-register path in the Else.
                            gl = GetGLCodeName(.Rows(i)("idgl4"))

                            If gl.debit = True Then

                                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                                row = myDataSetTranDet.Tables(0).NewRow
                                row("idtran") = IDTran
                                row("doc_num_ar") = Nothing
                                row("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                row("idgl4") = .Rows(i)("idgl4")
                                row("idclient") = fSelectLoanNewRelease.Idclient_return
                                row("client_code") = fSelectLoanNewRelease.client_code_return
                                row("account_name") = fSelectLoanNewRelease.client_name_return

                                row("gl4_code") = gl.gl4_code
                                row("gl4_name") = gl.gl4_name


                                ' The interest charge is a rate per term, so it is multiplied by
                                ' the loan terms (10000 × 0.025 × 12 = 3000.00), while a fixed
                                ' interest amount is left unchanged.
                                If sInterestcode <> "" Then
                                    If sChargeIdgl4 = sInterestcode Then

                                        'recreate detail for interest
                                        row("idloan") = fSelectLoanNewRelease.Idloan_return
                                        row("doc_num_loan") = fSelectLoanNewRelease.doc_num_return


                                        If .Rows(i)("percentage") Then
                                            AmountCharge = Math.Round((PrincipalAmount * Percent * iTerms), 2)
                                        Else
                                            AmountCharge = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If

                                    End If
                                End If

                                ' The service-charge line gets the loan id and document but keeps
                                ' the amount worked out above.
                                If sGl4Code <> "" Then 'service charge
                                    If sChargeIdgl4 = sGl4Code Then

                                        row("idloan") = fSelectLoanNewRelease.Idloan_return
                                        row("doc_num_loan") = fSelectLoanNewRelease.doc_num_return

                                    End If
                                End If

                                If LoanChargeDebit Then
                                    row("debit") = AmountCharge
                                    row("credit") = 0
                                Else
                                    row("debit") = 0
                                    row("credit") = AmountCharge
                                End If

                                ' A null idcheck keeps the new row free of any check link, the
                                ' same condition the guard at the top tests.
                                row("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(row)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                ' MoveLast sets the binding position to the appended row, which
                                ' the With block then reads to store its new id.
                                myBindingSourceTranDet.MoveLast()

                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                    Dim LastID As String = GetLastID()
                                    If LastID <> 0 Then
                                        ' In this branch every charge row is linked to the loan,
                                        ' whether or not it matched the interest or service code.
                                        TrandetLoanAdd(LastID, fSelectLoanNewRelease.Idloan_return)
                                    End If
                                    .Item("idtrandet") = LastID
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With

                            Else
                                'check real auto find code

                                Dim acct_reg As ACCOUNT_REGISTER_ITEMS
                                acct_reg = New ACCOUNT_REGISTER_ITEMS
                                ' Only GLs flagged as account GLs look up the client's account
                                ' register; otherwise the empty structure leaves doc_num as
                                ' Nothing and the Else path is taken.
                                If gl.account = True Then
                                    acct_reg = Get_AccountRegister(fSelectLoanNewRelease.Idclient_return, .Rows(i)("idgl4"))
                                End If


                                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                                row = myDataSetTranDet.Tables(0).NewRow
                                row("idtran") = IDTran

                                ' When a register record is found, the row is tied to it and gets
                                ' no loan fields; otherwise the interest and service matching from
                                ' the debit branch applies.
                                If acct_reg.doc_num <> Nothing Then
                                    row("idaccount_register") = acct_reg.idaccount_register
                                    row("doc_num_ar") = acct_reg.doc_num
                                Else


                                    If sInterestcode <> "" Then
                                        If sChargeIdgl4 = sInterestcode Then

                                            row("idloan") = fSelectLoanNewRelease.Idloan_return
                                            row("doc_num_loan") = fSelectLoanNewRelease.doc_num_return

                                            If .Rows(i)("percentage") Then
                                                AmountCharge = Math.Round(PrincipalAmount * Percent * iTerms, 2)
                                            Else
                                                AmountCharge = Math.Round(CDbl(.Rows(i)("amount")), 2)

                                            End If
                                        End If
                                    End If


                                    If sGl4Code <> "" Then
                                        If sChargeIdgl4 = sGl4Code Then
                                            row("idloan") = fSelectLoanNewRelease.Idloan_return
                                            row("doc_num_loan") = fSelectLoanNewRelease.doc_num_return

                                        End If
                                    End If


                                End If

                                row("idgl4") = .Rows(i)("idgl4")
                                row("idclient") = fSelectLoanNewRelease.Idclient_return
                                row("client_code") = fSelectLoanNewRelease.client_code_return
                                row("account_name") = fSelectLoanNewRelease.client_name_return

                                row("gl4_code") = gl.gl4_code
                                row("gl4_name") = gl.gl4_name

                                ' As in the first branch, the charge's debit flag chooses debit or
                                ' credit, and the other side is set to zero.
                                If .Rows(i)("debit") Then
                                    row("debit") = AmountCharge
                                    row("credit") = 0
                                Else
                                    row("debit") = 0
                                    row("credit") = AmountCharge
                                End If

                                row("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(row)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                myBindingSourceTranDet.MoveLast()

                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                    Dim LastID As String = GetLastID()
                                    ' Register-linked rows are recorded through TrandetAccountAdd;
                                    ' otherwise only interest or service-charge rows are linked to
                                    ' the loan, and other rows get no link at all.
                                    If acct_reg.idaccount_register <> Nothing Then
                                        If LastID <> 0 Then
                                            TrandetAccountAdd(LastID, acct_reg.idaccount_register)
                                        End If
                                    Else


                                        If sInterestcode <> "" Then
                                            If sChargeIdgl4 = sInterestcode Then


                                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                                                    If LastID <> 0 Then
                                                        TrandetLoanAdd(LastID, fSelectLoanNewRelease.Idloan_return)
                                                    End If
                                                    .Item("idtrandet") = LastID
                                                    myBindingSourceTranDet.EndEdit()
                                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                                End With

                                            End If
                                        End If


                                        If sGl4Code <> "" Then
                                            If sChargeIdgl4 = sGl4Code Then


                                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                                    If LastID <> 0 Then
                                                        TrandetLoanAdd(LastID, fSelectLoanNewRelease.Idloan_return)
                                                    End If
                                                    .Item("idtrandet") = LastID
                                                    myBindingSourceTranDet.EndEdit()
                                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                                End With

                                            End If
                                        End If

                                    End If

                                    ' idtrandet is set and saved for every row here, including
                                    ' rows already saved inside the nested blocks.
                                    .Item("idtrandet") = LastID

                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With

                            End If

                        Next i
                    End If

                End With

                ' Focus returns to the credit cell of the row the user started from, since the
                ' appended rows moved the binding position.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

                ' Totals are recalculated only after all charge rows have been added.
                Me.RefreshTotals()

            End If

        Catch ex As Exception
            ' Each Update has already written to the database, so rows saved before an exception
            ' stay saved, and only the message is shown.
            MsgBox(ex.Message)

        Finally
            dt.Dispose()
            da.Dispose()
            cm.Dispose()

            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ToolStripButtonLoanReleased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoanReleased.Click
        UpdateLoanNewRelease()
    End Sub

    ''' <summary>
    ''' The window title works as a key for finding an open help form, so the text tested here must
    ''' match the title assigned when the form is created.
    ''' </summary>
    Private Sub F1Help()
        Try
            Dim wbFrm As Form

            For Each wbFrm In MDIParent1.MdiChildren
                If wbFrm.Text = "Help - Journal Voucher" Then
                    wbFrm.BringToFront()
                    Exit Sub
                End If
            Next

            Dim mdichildHelp As New frmHelp
            ' The help page path is built from the application's startup folder.
            mdichildHelp.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Journal Voucher.html"
            mdichildHelp.Text = "Help - Journal Voucher"
            mdichildHelp.MdiParent = MDIParent1
            mdichildHelp.Show()
            mdichildHelp.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same reuse-or-create pattern as F1Help but has no error handler, and it
    ''' also focuses the browser control so the page takes keyboard input.
    ''' </summary>
    Private Sub HotKeys()
        Dim wbFrm As Form

        For Each wbFrm In MDIParent1.MdiChildren
            If wbFrm.Text = "Collection Hot Keys" Then
                wbFrm.BringToFront()
                Exit Sub
            End If
        Next

        Dim mdichildHelp As New frmHelp
        mdichildHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        mdichildHelp.Text = "Collection Hot Keys"
        mdichildHelp.MdiParent = MDIParent1
        mdichildHelp.Show()
        mdichildHelp.Focus()
        mdichildHelp.WebBrowser1.Focus()

    End Sub

    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    Private Sub TextBoxExplanation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.GotFocus
        ' The explanation box's colouring on focus and blur is delegated to shared routines in
        ' ModuleDatagridview.
        ModuleDatagridview.ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub

    Private Sub TextBoxExplanation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.LostFocus
        ModuleDatagridview.ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

End Class
