' Lets the user pick a newly released loan and turns it into journal detail lines on the open
' transaction, followed by help-page helpers. The chosen loan fills the current blank grid row as
' a loan debit. Each open charge of the loan's charges type then adds one more line. After every
' row change the binding source is committed and the adapter writes the table back through MySQL.
' GetLastID then supplies the saved row's id, which is linked to the loan through TrandetLoanAdd
' or to an account register entry through TrandetAccountAdd and written back into the row. The
' help methods reuse an MDI child window already open under the same title before creating a new
' frmHelp.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranZALVATIA
    Inherits System.Windows.Forms.Form

    Private Sub UpdateLoanNewRelease_Old()
        Dim tblgl4 As New DataTable
        Dim das As New MySqlDataAdapter
        Dim cmds As New MySqlCommand

        Try
            ' These guards let the method work only for a user with admin status or add right, on
            ' a saved transaction (IDTran not 0) that is not posted and has at least one detail
            ' row.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub


            ' Only a blank row is filled. It must have no check, AR document, loan document or GL
            ' code. The check column is read through the binding source position while the others
            ' come from the grid's CurrentRow, so both must point at the same row.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then Exit Sub

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub

            Dim glitem As GL_INFO
            Dim DmAmount As Double
            Dim RowAscending As Boolean
            Dim intrst_cod, rcvA_cod As String
            Dim GL4_code_current As String
            Dim Idloan_Charges_Type As String


            If fSelectLoanNewRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The wait cursor set here is reset in Finally on every exit path, including the
                ' early Exit Sub below.
                Me.Cursor = Cursors.WaitCursor

                Application.DoEvents()


                With dgvTranDet.CurrentRow

                    ' If the selection dialog returned OK without a loan id, nothing is written.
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

                    ' The whole released loan amount goes on the debit side of this first line,
                    ' and credit is forced to 0.
                    .Cells("debit").Value = fSelectLoanNewRelease.Loan_Amount_return

                    .Cells("credit").Value = 0

                    ' The row must be committed and saved before GetLastID is read, because that
                    ' value is taken as this row's new database id.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    Dim accntDebitID As String = GetLastID()
                    ' An id of 0 skips the loan link, but the id is still stored in the row below.
                    If accntDebitID <> 0 Then
                        TrandetLoanAdd(accntDebitID, fSelectLoanNewRelease.Idloan_return)
                    End If

                    .Cells("idtrandet").Value = accntDebitID

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With


                ' The loan's GL account supplies two codes. Each charge's idgl4 is compared
                ' against them to decide which charge lines are tied to the loan and, for the
                ' interest code, scaled by the loan term.
                glitem = Nothing
                glitem = GetGLCodeName(fSelectLoanNewRelease.Idgl4_return)
                intrst_cod = glitem.interest_code ' Temporary store of the interest_code 
                rcvA_cod = glitem.service_code ' Temporary store of the ReceivableAccount_code
                Idloan_Charges_Type = fSelectLoanNewRelease.idLoan_Charges_type_return

                With cmds
                    .Connection = myConn
                    ' Only charges of the loan's charges type that are not closed (closed='0') are
                    ' turned into lines. If none match, only the loan line is added.
                    .CommandText = "SELECT idgl4, percentage, percent, amount, debit " _
                                    & "FROM loan_charges " _
                                    & "WHERE idloan_charges_type=@idloan_charges_type " _
                                    & "AND closed='0' "
                    .Parameters.AddWithValue("@idloan_charges_type", Idloan_Charges_Type)
                End With

                tblgl4.Clear()
                das.SelectCommand = cmds
                das.Fill(tblgl4)

                With tblgl4
                    If .Rows.Count > 0 Then
                        For x As Integer = 0 To .Rows.Count - 1


                            Dim AY_conTerm As Integer
                            DmAmount = 0

                            Dim perc As Decimal = 0
                            Dim newTotalAmount As Double = 0

                            RowAscending = False

                            GL4_code_current = ""
                            AY_conTerm = 0

                            ' The charge's own debit flag decides which side its amount is posted
                            ' on.
                            RowAscending = .Rows(x).Item("debit")
                            GL4_code_current = .Rows(x).Item("idgl4")

                            AY_conTerm = fSelectLoanNewRelease.terms_return
                            newTotalAmount = fSelectLoanNewRelease.Loan_Amount_return

                            ' The percent is stored as a whole number and becomes a fraction
                            ' rounded to 4 places. For example, 3 gives 0.03 and 2.5 gives 0.025.
                            perc = Math.Round(CDec(.Rows(x).Item("percent")) / 100, 4)

                            ' A percentage charge is a share of the loan amount. For example,
                            ' 10000 × 0.03 gives 300.00. Otherwise the fixed amount is used,
                            ' rounded to 2 decimals.
                            If .Rows(x).Item("percentage") Then
                                DmAmount = Math.Round((newTotalAmount * perc), 2)
                            Else
                                DmAmount = Math.Round(CDbl(.Rows(x).Item("amount")), 2)
                            End If

                            glitem = GetGLCodeName(.Rows(x).Item("idgl4"))

                            ' The GL account's debit flag, not the charge's, chooses between the
                            ' two ways of building the line. The posting side is still taken from
                            ' the charge row further down.
                            If glitem.debit Then
                                Dim newRow1 As DataRow
                                newRow1 = myDataSetTranDet.Tables(0).NewRow

                                newRow1 = myDataSetTranDet.Tables(0).NewRow
                                newRow1("idtran") = IDTran
                                newRow1("doc_num_ar") = Nothing
                                ' In this branch every charge line carries the loan document
                                ' number, whether or not its GL matches the interest or service
                                ' code.
                                newRow1("doc_num_loan") = fSelectLoanNewRelease.doc_num_return

                                newRow1("idgl4") = .Rows(x).Item("idgl4")
                                newRow1("idclient") = fSelectLoanNewRelease.Idclient_return
                                newRow1("client_code") = fSelectLoanNewRelease.client_code_return
                                newRow1("account_name") = fSelectLoanNewRelease.client_name_return
                                newRow1("gl4_code") = glitem.gl4_code
                                newRow1("gl4_name") = glitem.gl4_name

                                If Not intrst_cod = "" Then
                                    If GL4_code_current = intrst_cod Then
                                        newRow1("idloan") = fSelectLoanNewRelease.Idloan_return
                                        newRow1("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        If .Rows(x).Item("percentage") Then
                                            ' An interest charge given as a percentage is
                                            ' multiplied by the number of terms. For example,
                                            ' 10000 × 0.03 × 12 terms gives 3600.00. A fixed
                                            ' interest amount is not scaled.
                                            DmAmount = Math.Round((newTotalAmount * perc * AY_conTerm), 2)
                                        Else
                                            DmAmount = Math.Round(CDbl(.Rows(x).Item("amount")), 2)
                                        End If

                                    End If
                                End If

                                If Not rcvA_cod = "" Then
                                    If GL4_code_current = rcvA_cod Then
                                        newRow1("idloan") = fSelectLoanNewRelease.Idloan_return
                                        newRow1("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                    End If
                                End If

                                If RowAscending Then
                                    newRow1("debit") = DmAmount
                                    newRow1("credit") = 0
                                Else
                                    newRow1("debit") = 0
                                    newRow1("credit") = DmAmount
                                End If

                                newRow1("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(newRow1)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                ' The row just added is assumed to be last in the binding source,
                                ' so the row at the position after MoveLast is the one that
                                ' receives the new id.
                                myBindingSourceTranDet.MoveLast()

                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                    Dim accntDebitID As String = GetLastID()
                                    ' In this branch every saved charge line is linked to the
                                    ' loan, not only the interest or receivable ones.
                                    If accntDebitID <> 0 Then
                                        TrandetLoanAdd(accntDebitID, fSelectLoanNewRelease.Idloan_return)
                                    End If

                                    .Item("idtrandet") = accntDebitID

                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                End With

                            Else

                                ' For GL accounts flagged as account, the client's register entry
                                ' for that GL is looked up. If one is found, the line is tied to
                                ' that entry instead of the loan.
                                Dim AR_Item As New ACCOUNT_REGISTER_ITEMS
                                If glitem.account Then
                                    AR_Item = Get_AccountRegister(fSelectLoanNewRelease.Idclient_return, .Rows(x).Item("idgl4"))
                                End If

                                Dim newRow As DataRow
                                newRow = myDataSetTranDet.Tables(0).NewRow

                                newRow = myDataSetTranDet.Tables(0).NewRow
                                newRow("idtran") = IDTran

                                ' When a register entry exists, the interest scaling below is
                                ' skipped. An interest charge on such an account therefore keeps
                                ' the unscaled amount computed earlier.
                                If AR_Item.doc_num <> Nothing Then
                                    newRow.Item("idaccount_register") = AR_Item.idaccount_register
                                    newRow.Item("doc_num_ar") = AR_Item.doc_num

                                Else
                                    If Not intrst_cod = "" Then
                                        If GL4_code_current = intrst_cod Then
                                            newRow.Item("idloan") = fSelectLoanNewRelease.Idloan_return
                                            newRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                            If .Rows(x).Item("percentage") Then
                                                DmAmount = Math.Round((newTotalAmount * perc * AY_conTerm), 2)
                                            Else
                                                DmAmount = Math.Round(CDbl(.Rows(x).Item("amount")), 2)
                                            End If
                                        End If

                                    End If

                                    If Not rcvA_cod = "" Then
                                        If GL4_code_current = rcvA_cod Then
                                            newRow.Item("idloan") = fSelectLoanNewRelease.Idloan_return
                                            newRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        End If
                                    End If
                                End If

                                newRow("idgl4") = .Rows(x).Item("idgl4")
                                newRow("idclient") = fSelectLoanNewRelease.Idclient_return
                                newRow("client_code") = fSelectLoanNewRelease.client_code_return
                                newRow("account_name") = fSelectLoanNewRelease.client_name_return
                                newRow("gl4_code") = glitem.gl4_code
                                newRow("gl4_name") = glitem.gl4_name

                                ' This reads the charge's debit column directly, so it matches
                                ' RowAscending as used in the other branch.
                                If .Rows(x).Item("debit") Then
                                    newRow("debit") = DmAmount
                                    newRow("credit") = 0
                                Else
                                    newRow("debit") = 0
                                    newRow("credit") = DmAmount
                                End If
                                newRow("idcheck") = DBNull.Value

                                myDataSetTranDet.Tables(0).Rows.Add(newRow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                                myBindingSourceTranDet.MoveLast()


                                ' The new row is captured right after MoveLast, before any link is
                                ' made, so the final id assignment below always targets the row
                                ' just added.
                                Dim currentRow_last As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                                Dim accntCreditID As String = GetLastID()

                                ' A register link takes precedence. Only when no register entry
                                ' was found is the row checked against the interest and service
                                ' codes for a loan link.
                                If AR_Item.idaccount_register <> Nothing Then
                                    If accntCreditID <> 0 Then
                                        TrandetAccountAdd(accntCreditID, AR_Item.idaccount_register)
                                    End If
                                Else

                                    If Not intrst_cod = "" Then

                                        If GL4_code_current = intrst_cod Then
                                            Dim currentRow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                            If accntCreditID <> 0 Then
                                                TrandetLoanAdd(accntCreditID, fSelectLoanNewRelease.Idloan_return)
                                            End If

                                            currentRow.Item("idtrandet") = accntCreditID

                                            myBindingSourceTranDet.EndEdit()
                                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                        End If

                                    End If

                                    ' A GL that matches neither code gets no link, yet it still
                                    ' receives the id below.
                                    If Not rcvA_cod = "" Then
                                        If GL4_code_current = rcvA_cod Then
                                            Dim currentRow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                            If accntCreditID <> 0 Then
                                                TrandetLoanAdd(accntCreditID, fSelectLoanNewRelease.Idloan_return)
                                            End If
                                            currentRow.Item("idtrandet") = accntCreditID

                                            myBindingSourceTranDet.EndEdit()
                                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                        End If
                                    End If
                                End If

                                ' The id is stored in the new row in every case, even when no link
                                ' was created.
                                currentRow_last.Item("idtrandet") = accntCreditID

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If

                        Next
                    End If
                End With


                ' After all lines are added, focus returns to the credit cell of the row that was
                ' current in the grid.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

                ' Totals are refreshed once, after all charge lines have been written.
                RefreshTotals()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The table, adapter and command are created once per call and released here on both
            ' success and error.
            tblgl4.Dispose()
            das.Dispose()
            cmds.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub ToolStripButtonLoanReleased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoanReleased.Click
        UpdateLoanNewRelease()
    End Sub
    Private Sub F1Help()
        Try
            ' The open MDI children are matched by window title. A help page already shown is
            ' brought forward instead of opening a second copy, so the title set below must stay
            ' identical to the one searched for here.
            For Each CtrlSearch In MDIParent1.MdiChildren
                If CtrlSearch.Text = "How to Receive Collection" Then
                    CtrlSearch.BringToFront()
                    Exit Sub
                End If
            Next

            Dim frmHelp As New frmHelp
            ' The page is loaded from a folder under the application's startup path. The file must
            ' exist there for the window to show content.
            frmHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            frmHelp.Text = "How to Receive Collection"
            frmHelp.MdiParent = MDIParent1
            frmHelp.Show()
            frmHelp.Focus()
            ' Returning here ends the method after showing the page. The loop below runs only when
            ' the Try block raised an error, and then it brings an already open hot keys window
            ' forward.
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each CtrlSearch In MDIParent1.MdiChildren
            If CtrlSearch.Text = "Collection Hot Keys" Then
                CtrlSearch.BringToFront()
                Exit Sub
            End If
        Next
    End Sub
    Private Sub HotKeys()
        ' The same title search as in F1Help is used, keyed on the hot keys page title, so only
        ' one hot keys window is kept open.
        For Each CtrlSearch In MDIParent1.MdiChildren
            If CtrlSearch.Text = "Collection Hot Keys" Then
                CtrlSearch.BringToFront()
                Exit Sub
            End If
        Next

        Dim frmHelp As New frmHelp
        frmHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        frmHelp.Text = "Collection Hot Keys"
        frmHelp.MdiParent = MDIParent1
        frmHelp.Show()
        frmHelp.Focus()
        ' After the form is focused, focus is passed on to its embedded WebBrowser1 control.
        frmHelp.WebBrowser1.Focus()
    End Sub
    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub
End Class
