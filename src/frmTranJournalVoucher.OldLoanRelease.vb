' Adds a loan release to the journal voucher's detail lines, and also holds help windows and a few
' toolbar and focus handlers. The release routine fills the current blank grid row from the loan
' picked in a selection dialog. It then loads the open charges for the loan's charge type and
' appends one detail row per charge, each amount being either a percentage of the loan or a fixed
' figure. Every row is saved through the shared detail adapter straight away, and the value read
' back from GetLastID is written into the row and passed to TrandetLoanAdd or TrandetAccountAdd.
' The help routines bring forward an open MDI child whose title matches, and otherwise open a new
' help form.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranJournalVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the current detail row with the loan release, with the loan amount on the debit side,
    ''' and adds one row per open charge of the chosen charge type. Every Update call is a separate
    ''' save with no transaction, so rows saved before an exception stay saved.
    ''' </summary>
    Private Sub UpdateLoanNewRelease_Old()
        Dim dt As New DataTable
        Dim dad As New MySqlDataAdapter
        Dim cd As New MySqlCommand

        Try

            ' The routine proceeds if either admin status or AddRight is set, and stops only when
            ' both are false.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' The current line must be blank: no check, no AR or loan document and no GL code. The
            ' idcheck test reads the table row at the binding source position, while the other
            ' three tests read the grid's current row.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub

            If fSelectLoanNewRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim i As Integer
                Dim doc_num As String
                Dim LoanReleased As Boolean
                Dim terms As Integer
                Dim credit As Double
                Dim credit_percent As Decimal
                Dim loan_amount As Double
                Dim rowx As DataGridViewRow
                rowx = dgvTranDet.CurrentRow
                ' Leaving here after the dialog returns OK still resets the cursor, because
                ' Finally runs on Exit Sub.
                If fSelectLoanNewRelease.Idloan_return = Nothing Then Exit Sub
                rowx.Cells("idtran1").Value = IDTran
                rowx.Cells("idloan").Value = fSelectLoanNewRelease.Idloan_return
                rowx.Cells("doc_num_loan").Value = fSelectLoanNewRelease.doc_num_return
                rowx.Cells("idloan").Value = fSelectLoanNewRelease.Idloan_return
                rowx.Cells("idgl4").Value = fSelectLoanNewRelease.Idgl4_return
                rowx.Cells("idclient").Value = fSelectLoanNewRelease.Idclient_return
                rowx.Cells("client_code").Value = fSelectLoanNewRelease.client_code_return
                rowx.Cells("account_name").Value = fSelectLoanNewRelease.client_name_return
                rowx.Cells("gl4_code").Value = fSelectLoanNewRelease.gl4_code_return
                rowx.Cells("gl4_name").Value = fSelectLoanNewRelease.gl4_name_return
                rowx.Cells("debit").Value = fSelectLoanNewRelease.Loan_Amount_return
                rowx.Cells("credit").Value = 0
                ' The row is written to the database before GetLastID is read. Its value is then
                ' stored as the row's idtrandet and passed to TrandetLoanAdd.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                Dim last_id As String

                last_id = GetLastID()
                ' last_id is a String compared with 0, so it is converted to a number here. A
                ' value of zero skips the loan link, but it is still written to idtrandet below.
                If last_id <> 0 Then
                    TrandetLoanAdd(last_id, fSelectLoanNewRelease.Idloan_return)
                End If

                rowx.Cells("idtrandet").Value = last_id

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                rowx = Nothing


                Dim gl As GL_INFO
                gl = Nothing
                ' The interest and service codes of the loan's own GL account are later matched
                ' against each charge's idgl4. That match is how interest and service charges are
                ' recognised.
                gl = GetGLCodeName(fSelectLoanNewRelease.Idgl4_return)

                Dim interest_code As String = gl.interest_code
                Dim service_code As String = gl.service_code

                Dim idloan_charges_type As String = fSelectLoanNewRelease.idLoan_Charges_type_return
                cd.Connection = myConn
                ' Only charges whose closed flag is '0' are read, for the charge type returned by
                ' the dialog.
                cd.CommandText = "SELECT idgl4, percentage, percent, amount, debit FROM loan_charges WHERE idloan_charges_type=@idloan_charges_type AND closed='0' "
                cd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
                dt.Clear()
                dad.SelectCommand = cd
                dad.Fill(dt)

                With dt
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            ' The per-charge values are reset at the start of each pass so that
                            ' nothing carries over from the previous charge.
                            credit = 0
                            credit_percent = Nothing
                            loan_amount = 0
                            LoanReleased = Nothing
                            doc_num = ""
                            terms = Nothing

                            ' LoanReleased is the charge's debit flag, and it decides which side
                            ' the amount is posted on. doc_num holds the charge's idgl4, not a
                            ' document number.
                            LoanReleased = .Rows(i).Item("debit")
                            doc_num = .Rows(i).Item("idgl4")

                            terms = fSelectLoanNewRelease.terms_return
                            loan_amount = fSelectLoanNewRelease.Loan_Amount_return
                            ' The percent is turned into a fraction rounded to 4 places. For
                            ' example, 2.5 becomes 0.025, and a 10000 loan then gives a charge of
                            ' 250.00.
                            credit_percent = Math.Round(CDec(.Rows(i).Item("percent")) / 100, 4)

                            ' The percentage flag chooses between a share of the loan amount and
                            ' the fixed amount column.
                            If .Rows(i).Item("percentage") Then
                                credit = Math.Round(loan_amount * credit_percent, 2)
                            Else
                                credit = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                            End If

                            ' gl is reused here for the charge's own GL account. Its debit flag
                            ' chooses between the branch that always stamps the loan document and
                            ' the branch that tries an account register entry first.
                            gl = GetGLCodeName(.Rows(i).Item("idgl4"))
                            If gl.debit Then

                                Dim newRow As DataRow
                                newRow = myDataSetTranDet.Tables(0).NewRow

                                ' A row whose GL matches neither code keeps the loan document
                                ' number but gets no idloan.
                                newRow = myDataSetTranDet.Tables(0).NewRow
                                newRow("idtran") = IDTran
                                newRow("doc_num_ar") = Nothing
                                newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                newRow("idgl4") = .Rows(i).Item("idgl4")
                                newRow("idclient") = fSelectLoanNewRelease.Idclient_return
                                newRow("client_code") = fSelectLoanNewRelease.client_code_return
                                newRow("account_name") = fSelectLoanNewRelease.client_name_return
                                newRow("gl4_code") = gl.gl4_code
                                newRow("gl4_name") = gl.gl4_name

                                ' An interest charge is recomputed over the whole term. For
                                ' example, 10000 × 0.025 × 6 terms gives 1500.00 instead of
                                ' 250.00. A fixed-amount interest charge stays unchanged.
                                If interest_code <> "" Then
                                    If doc_num = interest_code Then
                                        newRow("idloan") = fSelectLoanNewRelease.Idloan_return
                                        newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return

                                        If .Rows(i).Item("percentage") Then
                                            credit = Math.Round(loan_amount * credit_percent * terms, 2)
                                        Else
                                            credit = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                        End If
                                    End If
                                End If

                                ' A service charge is only tied to the loan id here, and its
                                ' amount stays as computed above.
                                If service_code <> "" Then
                                    If doc_num = service_code Then
                                        newRow("idloan") = fSelectLoanNewRelease.Idloan_return
                                        newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                    End If
                                End If

                                ' The amount is always positive, and only the column it goes into
                                ' changes.
                                If LoanReleased = True Then
                                    newRow("debit") = credit
                                    newRow("credit") = 0
                                Else
                                    newRow("debit") = 0
                                    newRow("credit") = credit
                                End If
                                newRow("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(newRow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                ' MoveLast puts Position on the row just added. The id is then
                                ' written into that added row itself.
                                myBindingSourceTranDet.MoveLast()
                                With newRow
                                    Dim last_id1 As String
                                    ' In this branch TrandetLoanAdd is called for every charge row
                                    ' with a non-zero id, not only for interest and service
                                    ' charges.
                                    last_id1 = GetLastID()
                                    If last_id1 <> 0 Then
                                        TrandetLoanAdd(last_id1, fSelectLoanNewRelease.Idloan_return)
                                    End If

                                    .Item("idtrandet") = last_id1
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With
                            Else
                                Dim ar As ACCOUNT_REGISTER_ITEMS
                                ar = Nothing
                                ' An account register entry is looked up only for GL accounts
                                ' flagged as account. Otherwise ar stays at its default, and the
                                ' loan linking below applies.
                                If gl.account Then
                                    ar = Get_AccountRegister(fSelectLoanNewRelease.Idclient_return, .Rows(i).Item("idgl4"))
                                End If
                                Dim newRow As DataRow
                                newRow = myDataSetTranDet.Tables(0).NewRow

                                newRow = myDataSetTranDet.Tables(0).NewRow
                                newRow("idtran") = IDTran

                                ' When a register entry with a document number is found, the row
                                ' is linked to that entry instead of to the loan. The interest
                                ' recomputation is then skipped, so the single-period amount is
                                ' kept.
                                If ar.doc_num <> Nothing Then
                                    newRow("idaccount_register") = ar.idaccount_register
                                    newRow("doc_num_ar") = ar.doc_num
                                Else
                                    If interest_code <> "" Then
                                        If doc_num = interest_code Then
                                            newRow("idloan") = fSelectLoanNewRelease.Idloan_return
                                            newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return


                                            If .Rows(i).Item("percentage") Then
                                                credit = Math.Round(loan_amount * credit_percent * terms, 2)
                                            Else
                                                credit = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    End If
                                    If service_code <> "" Then
                                        If doc_num = service_code Then
                                            newRow("idloan") = fSelectLoanNewRelease.Idloan_return
                                            newRow("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        End If
                                    End If
                                End If

                                newRow("idgl4") = .Rows(i).Item("idgl4")
                                newRow("idclient") = fSelectLoanNewRelease.Idclient_return
                                newRow("client_code") = fSelectLoanNewRelease.client_code_return
                                newRow("account_name") = fSelectLoanNewRelease.client_name_return
                                newRow("gl4_code") = gl.gl4_code
                                newRow("gl4_name") = gl.gl4_name


                                ' This reads the same debit flag that was stored in LoanReleased.
                                If .Rows(i).Item("debit") Then
                                    newRow("debit") = credit
                                    newRow("credit") = 0
                                Else
                                    newRow("debit") = 0
                                    newRow("credit") = credit
                                End If
                                newRow("idcheck") = DBNull.Value

                                myDataSetTranDet.Tables(0).Rows.Add(newRow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                ' Reading the table row at the binding source position after
                                ' MoveLast depends on that position matching the table's row
                                ' index.
                                myBindingSourceTranDet.MoveLast()

                                Dim idacctreg As DataRow
                                idacctreg = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                                Dim last_id1 As String
                                last_id1 = GetLastID()
                                ' The link uses TrandetAccountAdd when the register entry has an
                                ' id. Otherwise only interest and service charges are linked to
                                ' the loan.
                                If ar.idaccount_register <> Nothing Then
                                    If last_id1 <> 0 Then
                                        TrandetAccountAdd(last_id1, ar.idaccount_register)
                                    End If
                                Else
                                    If interest_code <> "" Then
                                        If doc_num = interest_code Then
                                            With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                                If last_id1 <> 0 Then
                                                    TrandetLoanAdd(last_id1, fSelectLoanNewRelease.Idloan_return)
                                                End If

                                                .Item("idtrandet") = last_id1
                                                myBindingSourceTranDet.EndEdit()
                                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                            End With
                                        End If
                                    End If
                                    If service_code <> "" Then
                                        If doc_num = service_code Then
                                            With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                                If last_id1 <> 0 Then
                                                    TrandetLoanAdd(last_id1, fSelectLoanNewRelease.Idloan_return)
                                                End If

                                                .Item("idtrandet") = last_id1
                                                myBindingSourceTranDet.EndEdit()
                                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                            End With
                                        End If
                                    End If
                                End If
                                ' idtrandet is set on every row in this branch, including rows
                                ' linked to neither a register entry nor the loan.
                                idacctreg.Item("idtrandet") = last_id1
                                idacctreg = Nothing

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End If

                        Next
                    End If
                End With

                ' The cursor goes back to the credit cell of the original current row, and
                ' RefreshTotals then recomputes the voucher totals over all the added rows.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Cleanup runs on every exit path, including the early Exit Sub checks.
            dt.Dispose()
            dad.Dispose()
            cd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The button runs UpdateLoanNewRelease, not the routine above.
    ''' </summary>
    Private Sub ToolStripButtonLoanReleased_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonLoanReleased.Click
        UpdateLoanNewRelease()
    End Sub


    ''' <summary>
    ''' The window title is the key for reusing the help form, so changing the title text in one
    ''' place but not the other opens duplicate windows.
    ''' </summary>
    Private Sub F1Help()
        Try
            Dim frmChild As Form
            For Each frmChild In MDIParent1.MdiChildren
                If frmChild.Text = "Help - Journal Voucher" Then
                    frmChild.BringToFront()
                    Exit Sub
                End If
            Next frmChild


            Dim frmH As New frmHelp
            ' The manual page is an HTML file under a folder in the application's startup
            ' directory.
            frmH.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Journal Voucher.html"

            frmH.Text = "Help - Journal Voucher"
            frmH.MdiParent = MDIParent1
            frmH.Show()
            frmH.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This works like F1Help but has no error handler, so an exception here reaches the caller. It
    ''' also gives focus to the help form's WebBrowser1 control after showing it.
    ''' </summary>
    Private Sub HotKeys()


        Dim frmChild As Form
        For Each frmChild In MDIParent1.MdiChildren
            If frmChild.Text = "Collection Hot Keys" Then
                frmChild.BringToFront()
                Exit Sub
            End If
        Next frmChild

        Dim frmH As New frmHelp
        frmH.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"

        frmH.Text = "Collection Hot Keys"
        frmH.MdiParent = MDIParent1
        frmH.Show()
        frmH.Focus()
        frmH.WebBrowser1.Focus()

    End Sub

    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ''' <summary>
    ''' Both focus handlers pass the explanation box to the shared ExplanationColor helpers, which
    ''' handle its appearance on entering and leaving.
    ''' </summary>
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)

    End Sub

    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub
End Class
