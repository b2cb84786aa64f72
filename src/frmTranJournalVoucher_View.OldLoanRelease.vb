' Fills a blank journal voucher detail line with a loan release picked in fSelectLoanNewRelease.
' It then adds one detail row for each open charge of the loan's charges type, saving each row
' through myAdapterTranDet as it goes. Each saved row gets its idtrandet from GetLastID and is
' linked either to the loan through TrandetLoanAdd or to a client account register through
' TrandetAccountAdd. The form's dataset, binding source and grid are shared state: each change is
' committed with EndEdit and then Update, and MoveLast is relied on to point Position at the row
' just added. The rest opens help pages as MDI children, wires toolbar buttons and recolors
' controls on focus changes.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranJournalVoucher_View
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the chosen loan into the current grid row as a debit of the loan amount. It then
    ''' loops over the loan_charges rows, building, saving and linking one extra detail row for
    ''' each. Interest and service charges are recognised by comparing each charge's idgl4 with the
    ''' interest and service codes of the loan's own GL account.
    ''' </summary>
    Private Sub UpdateLoanNewRelease_Old()
        Dim dtDeduction As New DataTable
        Dim myAdapterLoanCharges As New MySqlDataAdapter
        Dim myCmdLoanCharges As New MySqlCommand
        Try
            ' Guards let the method run only for a user with admin status or add right, on a
            ' saved, unposted transaction. The current line must not already carry a check, an AR
            ' document, a loan document or a GL code, so only an empty line can be filled.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub
            If fSelectLoanNewRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                With dgvTranDet.CurrentRow
                    ' Exit Sub here still runs the Finally block, so the wait cursor is reset even
                    ' when the dialog returns no loan.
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
                    .Cells("debit").Value = fSelectLoanNewRelease.Loan_Amount_return
                    .Cells("credit").Value = 0
                    ' The edited row is committed and saved before GetLastID is called, so the
                    ' lookup runs after this row has been written. The returned id is then stored
                    ' in idtrandet and saved a second time.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                    Dim LastID As String = GetLastID()
                    ' The loan link is made only when GetLastID gives a non-zero id. idtrandet is
                    ' assigned whatever came back.
                    If LastID <> 0 Then
                        TrandetLoanAdd(LastID, fSelectLoanNewRelease.Idloan_return)
                    End If

                    .Cells("idtrandet").Value = LastID
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                End With

                Dim drNewRow As DataRow
                Dim dGL_CODE_INFO As GL_INFO = Nothing
                Dim idGLInterest As String
                Dim idGLService As String
                ' The interest and service GL codes are read once from the loan's own GL account.
                ' dGL_CODE_INFO is overwritten for every charge later on, but these two ids stay
                ' fixed for the whole loop.
                dGL_CODE_INFO = GetGLCodeName(fSelectLoanNewRelease.Idgl4_return)
                idGLInterest = dGL_CODE_INFO.interest_code
                idGLService = dGL_CODE_INFO.service_code
                Dim idloan_charges_type As String = fSelectLoanNewRelease.idLoan_Charges_type_return
                ' The query is parameterised. It picks only charges of the selected type whose
                ' closed flag is '0'. Each charge gives its GL account, whether it is a
                ' percentage, the percent, a fixed amount and the side it posts to.
                myCmdLoanCharges.Connection = myConn
                myCmdLoanCharges.CommandText = "SELECT idgl4, percentage, percent, amount, debit FROM loan_charges " &
                    "WHERE idloan_charges_type=@idloan_charges_type AND closed='0' "
                myCmdLoanCharges.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
                dtDeduction.Clear()
                myAdapterLoanCharges.SelectCommand = myCmdLoanCharges
                myAdapterLoanCharges.Fill(dtDeduction)
                With dtDeduction
                    If .Rows.Count > 0 Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            Dim amount As Double = 0
                            Dim rate As Decimal = 0
                            Dim amount_base As Double = 0
                            Dim isDebit As Boolean = False
                            Dim idgl4 As String = ""
                            Dim terms As Integer = 0

                            ' The charge row's own debit flag decides which column gets the
                            ' amount. The GL account's debit flag, checked below, only decides
                            ' which of the two branches builds the row.
                            isDebit = .Rows(i).Item("debit")
                            idgl4 = .Rows(i).Item("idgl4")
                            terms = fSelectLoanNewRelease.terms_return

                            amount_base = fSelectLoanNewRelease.Loan_Amount_return
                            ' The percent is turned into a fraction rounded to 4 places. For
                            ' example, 2.5 becomes 0.025, and 1.23456 becomes 0.0123.
                            rate = Math.Round(CDec(.Rows(i).Item("percent")) / 100, 4)

                            ' For a percentage charge the amount is the loan amount times the
                            ' rate. For example, 10000 × 0.025 = 250.00. Otherwise the fixed
                            ' amount column is used, rounded to 2 places.
                            If .Rows(i).Item("percentage") Then
                                amount = Math.Round((amount_base * rate), 2)
                            Else
                                amount = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                            End If
                            ' Each charge's GL account is looked up for its code, its name and its
                            ' debit and account flags.
                            dGL_CODE_INFO = GetGLCodeName(.Rows(i).Item("idgl4"))

                            ' This branch is used when the charge's GL account is flagged debit.
                            ' Every row saved here is linked to the loan, whether or not it is an
                            ' interest or service account.
                            If dGL_CODE_INFO.debit Then

                                drNewRow = myDataSetTranDet.Tables(0).NewRow
                                drNewRow = myDataSetTranDet.Tables(0).NewRow
                                drNewRow.Item("idtran") = IDTran
                                drNewRow.Item("doc_num_ar") = Nothing
                                drNewRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                drNewRow.Item("idgl4") = .Rows(i).Item("idgl4")
                                drNewRow.Item("idclient") = fSelectLoanNewRelease.Idclient_return
                                drNewRow.Item("client_code") = fSelectLoanNewRelease.client_code_return
                                drNewRow.Item("account_name") = fSelectLoanNewRelease.client_name_return
                                drNewRow.Item("gl4_code") = dGL_CODE_INFO.gl4_code
                                drNewRow.Item("gl4_name") = dGL_CODE_INFO.gl4_name
                                ' An interest charge is recomputed over the whole term. For
                                ' example, with a loan amount of 10000, a rate of 0.025 and 12
                                ' terms, the result is 10000 × 0.025 × 12 = 3000.00. A fixed
                                ' amount is left as it is.
                                If idGLInterest <> "" Then
                                    If idgl4 = idGLInterest Then
                                        drNewRow.Item("idloan") = fSelectLoanNewRelease.Idloan_return
                                        drNewRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        If .Rows(i).Item("percentage") Then
                                            amount = Math.Round((amount_base * rate) * terms, 2)
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                        End If

                                    End If
                                End If

                                ' A service charge keeps its one-period amount and is only tagged
                                ' with the loan id and loan document number.
                                If idGLService <> "" Then
                                    If idgl4 = idGLService Then
                                        drNewRow.Item("idloan") = fSelectLoanNewRelease.Idloan_return
                                        drNewRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                    End If
                                End If

                                If isDebit = True Then
                                    drNewRow.Item("debit") = amount
                                    drNewRow.Item("credit") = 0
                                Else
                                    drNewRow.Item("debit") = 0
                                    drNewRow.Item("credit") = amount
                                End If

                                drNewRow.Item("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(drNewRow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                                ' MoveLast is expected to put Position on the row just added, so
                                ' the With block below updates that row's idtrandet.
                                myBindingSourceTranDet.MoveLast()

                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                    Dim LastID2 As String = GetLastID()
                                    If LastID2 <> 0 Then
                                        TrandetLoanAdd(LastID2, fSelectLoanNewRelease.Idloan_return)
                                    End If
                                    .Item("idtrandet") = LastID2
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                                End With
                            Else

                                ' The account register is looked up only when the GL account is
                                ' flagged as a client account. Otherwise the default, empty
                                ' structure is kept, so the register branches below are skipped.
                                Dim dAccountRegister As New ACCOUNT_REGISTER_ITEMS
                                If dGL_CODE_INFO.account Then
                                    dAccountRegister = Get_AccountRegister(fSelectLoanNewRelease.Idclient_return, .Rows(i).Item("idgl4"))
                                End If

                                drNewRow = myDataSetTranDet.Tables(0).NewRow
                                drNewRow = myDataSetTranDet.Tables(0).NewRow
                                drNewRow.Item("idtran") = IDTran

                                ' When the client has a register document for this GL account, the
                                ' row is tied to that register instead of to the loan. The
                                ' interest and service handling is then skipped.
                                If dAccountRegister.doc_num <> Nothing Then
                                    drNewRow.Item("idaccount_register") = dAccountRegister.idaccount_register
                                    drNewRow.Item("doc_num_ar") = dAccountRegister.doc_num
                                Else
                                    If idGLInterest <> "" Then
                                        If idgl4 = idGLInterest Then
                                            drNewRow.Item("idloan") = fSelectLoanNewRelease.Idloan_return
                                            drNewRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return

                                            If .Rows(i).Item("percentage") Then
                                                amount = Math.Round((amount_base * rate) * terms, 2)
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                            End If
                                        End If

                                    End If

                                    If idGLService <> "" Then
                                        If idgl4 = idGLService Then
                                            drNewRow.Item("idloan") = fSelectLoanNewRelease.Idloan_return
                                            drNewRow.Item("doc_num_loan") = fSelectLoanNewRelease.doc_num_return
                                        End If
                                    End If
                                End If

                                ' These fields are set in both cases, whether the row is tied to
                                ' an account register or to the loan.
                                drNewRow.Item("idgl4") = .Rows(i).Item("idgl4")
                                drNewRow.Item("idclient") = fSelectLoanNewRelease.Idclient_return
                                drNewRow.Item("client_code") = fSelectLoanNewRelease.client_code_return
                                drNewRow.Item("account_name") = fSelectLoanNewRelease.client_name_return
                                drNewRow.Item("gl4_code") = dGL_CODE_INFO.gl4_code
                                drNewRow.Item("gl4_name") = dGL_CODE_INFO.gl4_name

                                If .Rows(i).Item("debit") Then
                                    drNewRow.Item("debit") = amount
                                    drNewRow.Item("credit") = 0
                                Else
                                    drNewRow.Item("debit") = 0
                                    drNewRow.Item("credit") = amount
                                End If
                                drNewRow.Item("idcheck") = DBNull.Value
                                myDataSetTranDet.Tables(0).Rows.Add(drNewRow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                                myBindingSourceTranDet.MoveLast()
                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                    Dim LastID2 As String = GetLastID()
                                    ' A register-backed row is linked through TrandetAccountAdd.
                                    ' Without a register, only interest or service rows are linked
                                    ' to the loan. Any other charge row gets an idtrandet but no
                                    ' link.
                                    If dAccountRegister.idaccount_register <> Nothing Then
                                        If LastID2 <> 0 Then
                                            TrandetAccountAdd(LastID2, dAccountRegister.idaccount_register)
                                        End If
                                    Else
                                        If idGLInterest <> "" Then
                                            If idgl4 = idGLInterest Then
                                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                                    If LastID2 <> 0 Then
                                                        TrandetLoanAdd(LastID2, fSelectLoanNewRelease.Idloan_return)
                                                    End If
                                                    .Item("idtrandet") = LastID2
                                                    myBindingSourceTranDet.EndEdit()
                                                    myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                                                End With
                                            End If
                                        End If

                                        If idGLService <> "" Then
                                            If idgl4 = idGLService Then
                                                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                                                    If LastID2 <> 0 Then
                                                        TrandetLoanAdd(LastID2, fSelectLoanNewRelease.Idloan_return)
                                                    End If
                                                    .Item("idtrandet") = LastID2
                                                    myBindingSourceTranDet.EndEdit()
                                                    myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                                                End With
                                            End If
                                        End If
                                    End If

                                    ' idtrandet is set here on every path out of the branches
                                    ' above. The row is then saved again just below.
                                    .Item("idtrandet") = LastID2
                                End With
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(CType(myDataSetTranDet.Tables(0), DataTable))
                            End If

                        Next
                    End If
                End With

                ' Focus goes back to the credit cell of the line the loan was written into, and
                ' the voucher totals are recalculated.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)
                RefreshTotals()

            End If

        Catch ex As Exception
            ' Any error is shown in a message box. Rows saved by earlier Update calls are not
            ' undone here.
            MsgBox(ex.Message)
        Finally
            ' This cleanup runs on every exit, including the early Exit Sub inside the Try.
            dtDeduction.Dispose()
            myAdapterLoanCharges.Dispose()
            myCmdLoanCharges.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The toolbar button starts the loan-release fill through UpdateLoanNewRelease.
    ''' </summary>
    Private Sub ToolStripButtonLoanReleased_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLoanReleased.Click
        UpdateLoanNewRelease()
    End Sub

    ''' <summary>
    ''' If a help window with this title is already open among the MDI children, it is brought to
    ''' the front instead of opening a second copy.
    ''' </summary>
    Private Sub F1Help()
        Try
            For Each mdichild As Form In MDIParent1.MdiChildren
                If mdichild.Text = "How to Receive Collection" Then
                    mdichild.BringToFront()
                    Return
                End If
            Next

            Dim fhelp As New frmHelp
            ' The help page is loaded from an HTML file under the application's startup folder and
            ' shown as an MDI child of MDIParent1.
            fhelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fhelp.Text = "How to Receive Collection"
            fhelp.MdiParent = MDIParent1
            fhelp.Show()
            fhelp.Focus()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each mdichild As Form In MDIParent1.MdiChildren
            If mdichild.Text = "Collection Hot Keys" Then
                mdichild.BringToFront()
                Return
            End If
        Next

    End Sub
    ''' <summary>
    ''' Uses the same reuse-by-title pattern as F1Help for the hot-keys page. It also focuses
    ''' WebBrowser1 so the page receives keyboard input straight away.
    ''' </summary>
    Private Sub HotKeys()
        For Each mdichild As Form In MDIParent1.MdiChildren
            If mdichild.Text = "Collection Hot Keys" Then
                mdichild.BringToFront()
                Return
            End If
        Next

        Dim fhelp As New frmHelp
        fhelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fhelp.Text = "Collection Hot Keys"
        fhelp.MdiParent = MDIParent1
        fhelp.Show()
        fhelp.Focus()
        fhelp.WebBrowser1.Focus()

    End Sub

    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub
    ''' <summary>
    ''' These focus handlers pass the grid and the explanation box to shared helpers that change
    ''' their colors as focus enters or leaves.
    ''' </summary>
    Private Sub dgvTranDet_LostFocus(sender As Object, e As EventArgs) Handles dgvTranDet.LostFocus
        ColumnHeaderColor_LostFocus(dgvTranDet)
    End Sub
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub
    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub
End Class
