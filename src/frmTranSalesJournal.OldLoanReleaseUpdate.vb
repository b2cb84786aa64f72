' Turns a loan release chosen in a dialog into journal detail lines on this form, and also wires
' up the help and hot-key windows and the explanation box's focus colouring. The loan routine puts
' the loan principal as a debit into the current grid row and saves it. It then reads the open
' charges of the loan's charge type and appends one saved detail row per charge. Every save
' follows the same order: EndEdit, adapter Update, GetLastID, a link call to TrandetLoanAdd or
' TrandetAccountAdd, then the id is written back and saved again. The help routines reuse an open
' MDI child with a matching title, or else open a new help form.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranSalesJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless the transaction is saved, not posted, has detail rows, and the current
    ''' row is still free of any check, receivable, loan or GL link. Once those hold, it shows the
    ''' loan selection dialog and writes the principal line and the charge lines straight to the
    ''' database.
    ''' </summary>
    Private Sub UpdateLoanNewRelease_Old()
        Dim myTable As New DataTable

        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            ' This exits only when the user is both not an admin and lacks the add right; either
            ' one is enough to go on.
            If gbAdminStatus = False And Not AddRight Then Exit Sub
            ' An IDTran of 0 means there is no saved header yet, so detail rows would have no
            ' parent transaction.
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            'Check for loan release
            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idcheck")) Then Exit Sub
            ' A row that already carries a receivable, loan or GL code is never overwritten by a
            ' loan release.
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub

            'show frmSelectLoanNewRelease
            If fSelectLoanNewRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor paint before the database work blocks the UI
                ' thread.
                Application.DoEvents()

                With dgvTranDet.CurrentRow
                    ' If the dialog returns OK without a loan id, the row stays untouched, and
                    ' Finally still restores the cursor.
                    If fSelectLoanNewRelease.Idloan_return = Nothing Then Exit Sub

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
                    ' The full loan amount goes on the debit side of this row, with credit forced
                    ' to zero.
                    .Cells("debit").Value = fSelectLoanNewRelease.Loan_Amount_return
                    .Cells("credit").Value = 0

                    ' EndEdit pushes pending grid edits into the DataTable; without it, Update
                    ' would not send the new cell values.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' GetLastID is read straight after the insert, so it should be that row's id.
                    ' A zero id skips the loan link but is still written to idtrandet, and a
                    ' non-numeric id makes CDbl throw into the Catch.
                    Dim newIDTrandet As String = GetLastID()
                    If CDbl(newIDTrandet) <> 0 Then TrandetLoanAdd(newIDTrandet, fSelectLoanNewRelease.Idloan_return)
                    .Cells("idtrandet").Value = newIDTrandet

                    ' The second Update saves the idtrandet that was just written back to the row.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With


                '2. Get loan Charges Type id
                '1. Get GL code name info
                Dim GL4Info As New GL_INFO
                ' interest_code and service_code come from the loan's own GL account and are kept
                ' in locals, because GL4Info is reused for each charge below. An empty code turns
                ' off that kind of loan linking.
                GL4Info = GetGLCodeName(fSelectLoanNewRelease.Idgl4_return)
                Dim interest_code As String = GL4Info.interest_code
                Dim service_code As String = GL4Info.service_code

                Dim idloan_charges_type As String = fSelectLoanNewRelease.idLoan_Charges_type_return

                myCommand.Connection = myConn
                ' Only charges of the selected type whose closed flag is '0' are read.
                myCommand.CommandText = "SELECT idgl4, percentage, percent, amount, debit FROM loan_charges WHERE idloan_charges_type=@idloan_charges_type " _
                & "AND closed='0' "
                myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

                myTable.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myTable)
                With myTable
                    If .Rows.Count > 0 Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            Dim amount As Double = 0
                            Dim percent As Decimal = 0
                            Dim percentage As Double = 0
                            Dim debit As Boolean = False
                            Dim idgl4 As String = ""
                            Dim terms As Integer = 0
                            debit = .Rows(i)("debit")
                            idgl4 = .Rows(i)("idgl4")
                            terms = fSelectLoanNewRelease.terms_return
                            percentage = fSelectLoanNewRelease.Loan_Amount_return
                            ' The stored percent is a whole number, so 3 becomes 0.03, rounded to
                            ' 4 places. The variable percentage holds the loan amount here, not a
                            ' rate.
                            percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)
                            ' With the percentage flag set, a 10,000 loan at percent 3 gives
                            ' 300.00. Otherwise the fixed amount column is used, rounded to 2
                            ' places.
                            If .Rows(i)("percentage") Then
                                amount = Math.Round(percentage * percent, 2)
                            Else
                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                            End If

                            ' GL4Info now describes the charge's own account. Its debit and
                            ' account flags pick which of the two branches below builds the row.
                            GL4Info = GetGLCodeName(.Rows(i)("idgl4"))

                            'Debit account
                            If GL4Info.debit Then
                                ' This branch handles charge accounts flagged as debit. Each row
                                ' gets the loan's document number and no receivable document.
                                Dim myRowTranDet As DataRow = myDataSetTranDet.Tables(0).NewRow
                                myRowTranDet = myDataSetTranDet.Tables(0).NewRow

                                myRowTranDet("idtran") = IDTran
                                myRowTranDet("doc_num_ar") = Nothing
                                myRowTranDet("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                myRowTranDet("idgl4") = .Rows(i)("idgl4")
                                myRowTranDet("idclient") = fSelectLoanNewRelease.Idclient_return
                                myRowTranDet("client_code") = fSelectLoanNewRelease.client_code_return
                                myRowTranDet("account_name") = fSelectLoanNewRelease.client_name_return
                                myRowTranDet("gl4_code") = GL4Info.gl4_code
                                myRowTranDet("gl4_name") = GL4Info.gl4_name

                                'CLients outstanding Interest Receivable
                                If interest_code <> "" Then
                                    ' The interest charge is multiplied by the number of terms.
                                    ' For example, 10,000 × 0.02 × 6 terms gives 1,200.00, and the
                                    ' row is tied to the loan through idloan.
                                    If idgl4 = interest_code Then
                                        myRowTranDet("idloan") = fSelectLoanNewRelease.Idloan_return
                                        myRowTranDet("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        If .Rows(i)("percentage") Then
                                            amount = Math.Round(percentage * percent * terms, 2)
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If
                                End If

                                'CLients outstanding Service Fee
                                If service_code <> "" Then
                                    If idgl4 = service_code Then
                                        myRowTranDet("idloan") = fSelectLoanNewRelease.Idloan_return
                                        myRowTranDet("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                    End If
                                End If

                                ' The debit or credit side follows the charge row's own debit
                                ' flag, not the GL account's flag.
                                If debit Then
                                    myRowTranDet("debit") = amount
                                    myRowTranDet("credit") = 0
                                Else
                                    myRowTranDet("debit") = 0
                                    myRowTranDet("credit") = amount
                                End If

                                myRowTranDet("idcheck") = DBNull.Value

                                myDataSetTranDet.Tables(0).Rows.Add(myRowTranDet)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                ' The id read next is written to the row just added, wherever a
                                ' sorted grid shows it.
                                myBindingSourceTranDet.MoveLast()
                                With myRowTranDet

                                    ' In this branch every charge row with a non-zero id is linked
                                    ' to the loan, not only the interest and service rows.
                                    Dim IDTrandet1 As String = GetLastID()
                                    If CDbl(IDTrandet1) <> 0 Then TrandetLoanAdd(IDTrandet1, fSelectLoanNewRelease.Idloan_return)
                                    .Item("idtrandet") = IDTrandet1
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With
                            Else
                                'account receivable, accounts payable..
                                Dim myAccountRegisterPayment As New ACCOUNT_REGISTER_ITEMS
                                ' For GL accounts flagged as account, the client's register entry
                                ' for that GL is looked up. When one is found, the row is tied to
                                ' that entry instead of to the loan.
                                If GL4Info.account Then myAccountRegisterPayment = Get_AccountRegister(fSelectLoanNewRelease.Idclient_return, .Rows(i)("idgl4"))


                                Dim myRowTranDet As DataRow = myDataSetTranDet.Tables(0).NewRow
                                myRowTranDet = myDataSetTranDet.Tables(0).NewRow

                                myRowTranDet("idtran") = IDTran
                                ' When no register document number comes back, the row falls back
                                ' to the same interest and service loan linking used in the debit
                                ' branch.
                                If myAccountRegisterPayment.doc_num <> Nothing Then
                                    myRowTranDet("idaccount_register") = myAccountRegisterPayment.idaccount_register
                                    myRowTranDet("doc_num_ar") = myAccountRegisterPayment.doc_num
                                Else
                                    'CLients outstanding Interest Receivable
                                    If interest_code <> "" Then
                                        If idgl4 = interest_code Then
                                            myRowTranDet("idloan") = fSelectLoanNewRelease.Idloan_return
                                            myRowTranDet("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                            If .Rows(i)("percentage") Then
                                                amount = Math.Round(percentage * percent * terms, 2)
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If
                                        End If
                                    End If

                                    'CLients outstanding Service Fee
                                    If service_code <> "" Then
                                        If idgl4 = service_code Then
                                            myRowTranDet("idloan") = fSelectLoanNewRelease.Idloan_return
                                            myRowTranDet("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        End If
                                    End If
                                End If
                                myRowTranDet("idgl4") = .Rows(i)("idgl4")
                                myRowTranDet("idclient") = fSelectLoanNewRelease.Idclient_return
                                myRowTranDet("client_code") = fSelectLoanNewRelease.client_code_return
                                myRowTranDet("account_name") = fSelectLoanNewRelease.client_name_return
                                myRowTranDet("gl4_code") = GL4Info.gl4_code
                                myRowTranDet("gl4_name") = GL4Info.gl4_name

                                If .Rows(i)("debit") Then
                                    myRowTranDet("debit") = amount
                                    myRowTranDet("credit") = 0
                                Else
                                    myRowTranDet("debit") = 0
                                    myRowTranDet("credit") = amount
                                End If

                                myRowTranDet("idcheck") = DBNull.Value

                                myDataSetTranDet.Tables(0).Rows.Add(myRowTranDet)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                myBindingSourceTranDet.MoveLast()
                                ' myRowTranDet1 and myRowTranDet2 are the same DataRow object as
                                ' myRowTranDet, so writing idtrandet through any of them changes
                                ' the row just added.
                                Dim myRowTranDet1 As DataRow = myRowTranDet

                                Dim IDTrandet1 As String = GetLastID()
                                ' A found register entry gets an account link. Otherwise only rows
                                ' for interest or service accounts are linked to the loan, and
                                ' other charge rows get an id but no link.
                                If myAccountRegisterPayment.idaccount_register <> Nothing Then
                                    If CDbl(IDTrandet1) <> 0 Then TrandetAccountAdd(IDTrandet1, myAccountRegisterPayment.idaccount_register)
                                Else
                                    If interest_code <> "" Then
                                        If idgl4 = interest_code Then
                                            Dim myRowTranDet2 As DataRow = myRowTranDet

                                            If CDbl(IDTrandet1) <> 0 Then TrandetLoanAdd(IDTrandet1, fSelectLoanNewRelease.Idloan_return)
                                            myRowTranDet2("idtrandet") = IDTrandet1
                                            myBindingSourceTranDet.EndEdit()
                                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                        End If
                                    End If

                                    If service_code <> "" Then
                                        If idgl4 = service_code Then
                                            Dim myRowTranDet2 As DataRow = myRowTranDet

                                            If CDbl(IDTrandet1) <> 0 Then TrandetLoanAdd(IDTrandet1, fSelectLoanNewRelease.Idloan_return)
                                            myRowTranDet2("idtrandet") = IDTrandet1
                                            myBindingSourceTranDet.EndEdit()
                                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                        End If
                                    End If
                                End If

                                ' Every row in this branch gets its id written back and saved,
                                ' whichever link was made above.
                                myRowTranDet1("idtrandet") = IDTrandet1

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                            End If
                        Next
                    End If

                End With


                ' Putting focus on the credit cell of the current row, then recalculating totals,
                ' makes the newly added lines show in the form's totals.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)
                RefreshTotals()


            End If

            Exit Sub
        Catch ex As Exception
            ' Any failure only shows a message, and rows already sent by earlier Update calls stay
            ' in the database.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Finally runs on every exit path, including the early Exit Sub calls inside Try, so
            ' the cursor always returns to default.
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripButtonLoanReleased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoanReleased.Click
        UpdateLoanNewRelease()
    End Sub

    ''' <summary>
    ''' Looks for an MDI child whose title matches and brings it forward, so repeated presses do not
    ''' stack copies. Otherwise it opens a help form on a page found relative to the startup folder.
    ''' </summary>
    Private Sub F1Help()
        Try
            Dim myHelpForm As frmHelp
            For Each myForm As Form In MDIParent1.MdiChildren
                If myForm.Text = "Help - Journal Voucher" Then
                    myForm.BringToFront()
                    Exit Sub
                End If
            Next
            myHelpForm = New frmHelp
            myHelpForm.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Journal Voucher.html"
            myHelpForm.Text = "Help - Journal Voucher"
            myHelpForm.MdiParent = MDIParent1
            myHelpForm.Show()
            myHelpForm.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same reuse-by-title rule as F1Help, and then passes focus on to the help form's
    ''' WebBrowser1 control.
    ''' </summary>
    Private Sub HotKeys()
        For Each myForm As Form In MDIParent1.MdiChildren
            If myForm.Text = "Collection Hot Keys" Then
                myForm.BringToFront()
                Exit Sub
            End If
        Next
        Dim myHelpForm As New frmHelp
        myHelpForm.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        myHelpForm.Text = "Collection Hot Keys"
        myHelpForm.MdiParent = MDIParent1
        myHelpForm.Show()
        myHelpForm.Focus()
        myHelpForm.WebBrowser1.Focus()
    End Sub


    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ''' <summary>
    ''' The focus events pass the text box to shared colouring helpers, so its look on entry and
    ''' exit is set in one place.
    ''' </summary>
    Private Sub TextBoxExplanation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub

    Private Sub TextBoxExplanation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub
End Class
