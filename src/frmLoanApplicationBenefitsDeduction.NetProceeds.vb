' Builds, saves and deletes the transaction detail lines of one loan shown on this form.
' FillData_TranDet loads the loan's lines into myDataSetTranDet and binds them to the grid through
' myBindingSourceTranDet. The compute and delete handlers then change Tables(0) of that same
' dataset, push each change back through myAdapterTranDet, and call RefreshTotals. Each amount in
' a computed line comes from a charge's flat amount, or from its percentage of the loan amount,
' and may be prorated by the loan's terms and terms_type. Both handlers act only for a user with
' admin status or add right, and only while the Posted box is unchecked.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one principal debit line, then one line per open charge of the loan's charge type, and
    ''' saves them. A loan that already has its computed lines gets none again (Delete All clears them).
    ''' </summary>
    Private Sub ComputeNetProceed()
        ' The table, adapter and command here are used only for the charge query and are disposed
        ' in Finally. The detail lines go through the form's own adapter instead.
        Dim myDataTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            ' Users without admin status or add right leave at once, and so does everyone once the
            ' loan is marked posted.
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked = True Then Exit Sub
            Else
                Exit Sub
            End If

            ' A Loan_ID of zero or less means no loan is loaded, so nothing is added and the
            ' totals are not refreshed.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                ' DoEvents lets the wait cursor paint before the blocking queries. Finally puts
                ' the default cursor back on every exit from here on.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim principalAmount As Double = 0
                principalAmount = ComputePrincipalAmount()

                Dim row1 As DataRow
                row1 = myDataSetTranDet.Tables(0).NewRow
                row1 = myDataSetTranDet.Tables(0).NewRow

                ' The principal line copies client and GL fields from the single loan row and sets
                ' idloan_previous to Loan_ID. Once it is in the table, a later run stops at the
                ' guard above, even if this run fails further on.
                row1("idloan") = Loan_ID
                row1("idloan_previous") = Loan_ID
                row1("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                row1("doc_num_ar") = Nothing
                row1("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
                row1("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                row1("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                row1("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                row1("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
                row1("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")
                row1("debit") = principalAmount
                row1("debit2") = principalAmount
                row1("credit") = 0
                row1("credit2") = 0
                myDataSetTranDet.Tables(0).Rows.Add(row1)

                Dim myGLInfo As New GL_INFO
                ' The loan GL's interest and service codes are copied out before the loop, because
                ' myGLInfo is reused for each charge's own GL.
                myGLInfo = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))

                Dim interest_code As String = myGLInfo.interest_code
                Dim service_code As String = myGLInfo.service_code

                Dim idloan_charges_type As String
                idloan_charges_type = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

                myCommand.Connection = myConn
                myCommand.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, " _
                    & "lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " _
                    & "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

                myDataTable.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myDataTable)

                With myDataTable
                    If .Rows.Count > 0 Then
                        Dim terms As Decimal = 0
                        Dim loan_amount As Double = 0
                        terms = myDataSetLoan.Tables(0).Rows(0)("terms")
                        loan_amount = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                        For i As Integer = 0 To .Rows.Count - 1
                            Dim amount As Double = 0
                            Dim percent As Decimal = 0

                            Dim debit As Boolean = False
                            Dim idgl4 As String = ""
                            Dim interest_rate As Boolean = False
                            Dim net_proceed As Boolean = False
                            Dim gl4_name As String = ""

                            ' debit and idgl4 are read without a DBNull check, so every charge row
                            ' must carry them.
                            debit = .Rows(i)("debit")
                            idgl4 = .Rows(i)("idgl4")
                            If Not IsDBNull(.Rows(i)("gl4_name")) Then
                                gl4_name = .Rows(i)("gl4_name")
                            End If

                            ' The charge stores a whole-number percent, which becomes a fraction
                            ' here rounded to four places; 3 becomes 0.03 and 12.5 becomes 0.125.
                            percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)

                            ' This flat value is loan_amount × percent (10,000 × 0.03 = 300.00) or
                            ' the stored amount. Most branches below recompute it, but the
                            ' account-register path and an unmatched terms_type keep it.
                            If .Rows(i)("percentage") Then
                                amount = Math.Round(CDbl(loan_amount * percent), 2)
                            Else
                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                            End If

                            ' myGLInfo now describes the charge's GL. Its debit flag picks the
                            ' branch at 117, and its account flag decides the register lookup.
                            myGLInfo = GetGLCodeName(idgl4)

                            If Not IsDBNull(.Rows(i)("interest_rate")) Then
                                interest_rate = .Rows(i)("interest_rate")
                            End If

                            If Not IsDBNull(.Rows(i)("net_proceed")) Then
                                net_proceed = .Rows(i)("net_proceed")
                            End If

                            ' The divisor is reset for each charge so a previous charge's value
                            ' does not carry over.
                            days_divisor = 0
                            If Not IsDBNull(.Rows(i)("days_divisor")) Then
                                days_divisor = .Rows(i)("days_divisor")
                            End If

                            ' The branch follows the GL's debit flag. The charge's own debit
                            ' column only chooses the side at 192.
                            If myGLInfo.debit = True Then
                                Dim row2 As DataRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2 = myDataSetTranDet.Tables(0).NewRow

                                row2("idloan") = Loan_ID
                                row2("doc_num_ar") = Nothing

                                row2("idgl4") = .Rows(i)("idgl4")
                                row2("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                row2("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                row2("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                row2("gl4_code") = myGLInfo.gl4_code
                                row2("gl4_name") = myGLInfo.gl4_name

                                ' Both arms below use the same formula. A match with the loan's
                                ' interest or service code only adds idloan_previous and
                                ' doc_num_loan. DAY terms always divide by 360 here: 10,000 at 2%
                                ' for 6 MONTH terms gives 10,000 × 0.02 × 6/12 = 100.00.
                                If interest_code <> "" Or service_code <> "" Then
                                    If idgl4 = interest_code Or idgl4 = service_code Then
                                        row2("idloan_previous") = Loan_ID
                                        row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                        If .Rows(i)("percentage") Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    Else
                                        If .Rows(i)("percentage") Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If
                                Else
                                    ' With no interest or service code, only interest_rate charges
                                    ' are prorated, and DAY terms divide by this charge's
                                    ' days_divisor instead of 360 (360 when it has none). Example:
                                    ' 10,000 at 3% for 90 days with a divisor of 360 gives 75.00.
                                    If interest_rate = True Then
                                        If .Rows(i)("percentage") Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(loan_amount * percent * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    Else
                                        ' Percentage charges that are not interest-rate charges take
                                        ' a flat share of the loan amount whatever the term.
                                        If .Rows(i)("percentage") Then
                                            amount = Math.Round(loan_amount * percent, 2)
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If
                                End If

                                ' The charge's debit column picks the side. Without net_proceed,
                                ' debit and credit stay 0 and only debit2 or credit2 carries the
                                ' amount. For example, a 150.00 credit charge gets credit 0 and
                                ' credit2 150.00; with net_proceed, both credit and credit2 get
                                ' 150.00.
                                If .Rows(i)("debit") Then
                                    If net_proceed = False Then
                                        row2("debit") = 0
                                        row2("credit") = 0
                                        row2("debit2") = amount
                                        row2("credit2") = 0
                                    Else
                                        row2("debit") = amount
                                        row2("credit") = 0
                                        row2("debit2") = amount
                                        row2("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        row2("debit") = 0
                                        row2("credit") = 0
                                        row2("debit2") = 0
                                        row2("credit2") = amount
                                    Else
                                        row2("debit") = 0
                                        row2("credit") = amount
                                        row2("debit2") = 0
                                        row2("credit2") = amount
                                    End If
                                End If

                                ' Each line is saved as soon as it is added. Lines written before
                                ' an error stay in the database.
                                myDataSetTranDet.Tables(0).Rows.Add(row2)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            Else
                                Dim myARInfo As New ACCOUNT_REGISTER_ITEMS
                                ' The register lookup runs only for GLs flagged as accounts, using
                                ' the loan's client and the charge's GL.
                                If myGLInfo.account = True Then
                                    myARInfo = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), .Rows(i)("idgl4"))
                                End If

                                Dim row2 As DataRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2 = myDataSetTranDet.Tables(0).NewRow

                                row2("idloan") = Loan_ID

                                If myARInfo.doc_num <> Nothing Then
                                    row2("idaccount_register") = myARInfo.idaccount_register
                                    row2("doc_num_ar") = myARInfo.doc_num
                                Else
                                    If interest_code <> "" Or service_code <> "" Then
                                        ' The interest charge is prorated by term with a fixed
                                        ' 360-day year; 10,000 at 12% for 2 YEAR terms gives
                                        ' 2,400.00.
                                        If idgl4 = interest_code Then
                                            row2("idloan_previous") = Loan_ID
                                            row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            If .Rows(i)("percentage") Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(loan_amount * percent * terms, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If
                                        ElseIf idgl4 = service_code Then
                                            row2("idloan_previous") = Loan_ID
                                            row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            If .Rows(i)("percentage") Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = Math.Round(loan_amount * percent, 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(loan_amount * percent, 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(loan_amount * percent, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If
                                        Else
                                            ' Any other GL that is neither the interest nor the
                                            ' service code takes a flat share with no proration.
                                            If .Rows(i)("percentage") Then
                                                amount = Math.Round(loan_amount * percent, 2)
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If
                                        End If
                                    Else
                                        If .Rows(i)("percentage") Then
                                            amount = Math.Round(loan_amount * percent, 2)
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If
                                End If

                                row2("idgl4") = .Rows(i)("idgl4")
                                row2("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                row2("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                row2("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                row2("gl4_code") = myGLInfo.gl4_code
                                row2("gl4_name") = myGLInfo.gl4_name

                                ' On this path both column pairs always carry the amount, and
                                ' net_proceed is not consulted.
                                If .Rows(i)("debit") Then
                                    row2("debit") = amount
                                    row2("credit") = 0
                                    row2("debit2") = amount
                                    row2("credit2") = 0
                                Else
                                    row2("debit") = 0
                                    row2("credit") = amount
                                    row2("debit2") = 0
                                    row2("credit2") = amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(row2)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End If
                        Next
                    End If

                    ' This final save also covers a charge type with no open charges, where only
                    ' the principal line was added. MoveLast selects the newest line in the grid.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()
                End With

                ' The totals and loan are refreshed only after a run that reached this point
                ' without error.
                RefreshTotals()
                RefreshLoan()
            End If

        Catch ex As Exception
            ' The error message is shown and the method returns. Lines already saved are kept, and
            ' the principal line left in the table blocks a rerun at the guard.
            MsgBox(ex.Message)

        Finally
            myDataTable.Dispose()

            myAdapter.Dispose()
            myCommand.Dispose()

            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ComputeNetProceed()
    End Sub

    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Clearing the tables drops the old table, so Fill creates a fresh "trandet" as
            ' Tables(0). The binding source has to be pointed at the new table object.
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

        Catch ex As Exception
            ' A failed load only shows the message, which leaves the dataset empty and the grid
            ' bound to the old source.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click
        Try
            ' The same permission and posted checks as compute apply, plus an exit when there are
            ' no lines to delete.
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked = True Then Exit Sub
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            Else
                Exit Sub
            End If

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", _
                      MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent deletes the row selected in the grid, and Update sends that
                ' deletion to the database before the totals are recomputed.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
