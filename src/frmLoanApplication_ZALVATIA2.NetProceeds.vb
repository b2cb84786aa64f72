' Builds and maintains the transaction-detail lines of one loan on this form. It has a compute
' step that books the principal and the loan's charges, a loader that binds a loan's lines to the
' grid, and a delete handler. All three work on the shared myDataSetTranDet table through
' myBindingSourceTranDet and save through myAdapterTranDet, so FillData_TranDet must have filled
' table 0 before the compute or delete handlers run. Computing and deleting both stop when the
' user has neither admin status nor AddRight, or when the Posted box is checked. Loan fields are
' read from row 0 of myDataSetLoan, and charge setups come from a MySQL query on loan_charges
' joined to gl4.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Books one principal debit line, then one line per open charge of the loan's charges type,
    ''' and saves them. Each call only appends lines, so a loan whose computed lines are already
    ''' there gets none again.
    ''' </summary>
    Private Sub ComputeNetProceed()
        ' dt, da and cmd serve only the charges query. The Finally block disposes all three on
        ' every exit path, including the early Exit Sub lines inside the Try.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            ' The method goes on only when the user has admin status or AddRight; with both False
            ' nothing is computed.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' A posted loan keeps its lines as they are.
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' A Loan_ID of 0 or less adds nothing, and the totals and loan are not refreshed.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                ' DoEvents lets the wait cursor show before the query and the saves block the UI
                ' thread.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim principal_amount As Double = 0.0
                ' The principal goes into debit and debit2 alike. Charges whose net_proceed is off
                ' differ: they fill only the second column pair.
                principal_amount = ComputePrincipalAmount()

                'debit Loan Principal Receivable 
                Dim row3 As DataRow
                row3 = myDataSetTranDet.Tables(0).NewRow

                row3 = myDataSetTranDet.Tables(0).NewRow
                row3("idloan") = Loan_ID
                ' Setting idloan_previous on the principal row is what stops a second run. Once
                ' this row exists, the Select check above finds at least one match.
                row3("idloan_previous") = Loan_ID
                row3("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                row3("doc_num_ar") = Nothing
                row3("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
                row3("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                row3("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                row3("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                row3("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
                row3("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")
                row3("debit") = principal_amount
                row3("debit2") = principal_amount
                row3("credit") = 0
                row3("credit2") = 0
                myDataSetTranDet.Tables(0).Rows.Add(row3)

                'get interest code
                Dim info1 As New GL_INFO
                ' interest_code and service_code come from the loan's own GL entry here. info1 is
                ' overwritten for each charge later, so these two copies are what every charge is
                ' compared against.
                info1 = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
                Dim interest_code As String = info1.interest_code
                Dim service_code As String = info1.service_code

                'retrieve charges setup
                Dim charges_type_id As String
                charges_type_id = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

                cmd.Connection = myConn
                cmd.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc " &
                                  "LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " &
                                  "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                ' Only open charges (closed='0') of the loan's charges type are read. A type with
                ' none yields just the principal line.
                cmd.Parameters.AddWithValue("@idloan_charges_type", charges_type_id)
                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt
                    If .Rows.Count > 0 Then
                        Dim terms As Decimal = 0.0
                        Dim loan_amount As Double = 0.0
                        ' terms and loan_amount are read once for all charges. terms is Decimal,
                        ' so terms/12 and terms/360 keep fractions, e.g. 6/12 = 0.5.
                        terms = myDataSetLoan.Tables(0).Rows(0)("terms")
                        loan_amount = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                        For i As Integer = 0 To .Rows.Count - 1
                            Dim charge_amount As Double = 0.0
                            Dim percent As Decimal = 0.0

                            Dim debit As Boolean = False
                            Dim idgl4 As String = ""
                            Dim gl4_name As String = ""
                            Dim interest_rate As Boolean = False
                            Dim net_proceed As Boolean = False

                            debit = .Rows(i)("debit")
                            idgl4 = .Rows(i)("idgl4")
                            ' The query uses a LEFT JOIN. A charge whose idgl4 has no gl4 row
                            ' gives a NULL gl4_name, which leaves the name empty.
                            If Not IsDBNull(.Rows(i)("gl4_name")) Then gl4_name = .Rows(i)("gl4_name")

                            ' percent is stored as a whole-number rate and scaled to a fraction
                            ' rounded to four places, e.g. 2.5 becomes 0.025, so a 10000 loan gets
                            ' a flat amount of 250.00 below. The column is converted before the
                            ' percentage flag is checked, so it is read for fixed-amount charges
                            ' too.
                            percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)
                            ' This first amount is the default. Later branches may replace it with
                            ' a term-scaled value, and where no terms_type case matches it stays
                            ' as it is.
                            If CBool(.Rows(i)("percentage")) = True Then
                                charge_amount = Math.Round(loan_amount * percent, 2)
                            Else
                                charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                            End If

                            ' From here on, info1 describes the charge's own GL account. Its debit
                            ' and account flags choose which of the two branches below builds the
                            ' row.
                            info1 = GetGLCodeName(idgl4)

                            If IsDBNull(.Rows(i)("interest_rate")) = False Then
                                interest_rate = .Rows(i)("interest_rate")
                            End If

                            If IsDBNull(.Rows(i)("net_proceed")) = False Then
                                net_proceed = .Rows(i)("net_proceed")
                            End If

                            ' Reset for each charge. When the column is NULL it stays 0, and a
                            ' DAY-term interest charge below then uses the 360-day year.
                            days_divisor = 0
                            If IsDBNull(.Rows(i)("days_divisor")) = False Then
                                days_divisor = CInt(.Rows(i)("days_divisor"))
                            End If

                            ' Charges on a debit-type GL account go here. Their amounts may be
                            ' term-scaled, and which columns they fill depends on net_proceed.
                            If CBool(info1.debit) = True Then
                                'insert new row
                                Dim row2 As DataRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2("idloan") = Loan_ID
                                row2("doc_num_ar") = Nothing
                                row2("idgl4") = .Rows(i)("idgl4")
                                row2("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                row2("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                row2("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                row2("gl4_code") = info1.gl4_code
                                row2("gl4_name") = info1.gl4_name

                                If (interest_code <> "" Or service_code <> "") Then
                                    ' A charge on the loan's interest or service account is tagged
                                    ' with idloan_previous and the loan doc_num, so it also counts
                                    ' toward the computed-once check.
                                    If idgl4 = interest_code Or idgl4 = service_code Then
                                        row2("idloan_previous") = Loan_ID
                                        row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                        'compute again
                                        If CBool(.Rows(i)("percentage")) = True Then
                                            ' Term scaling works like this: with percent 0.02,
                                            ' loan 10000 and MONTH terms of 6, the amount is 10000
                                            ' × 0.02 × 6/12 = 100.00. YEAR multiplies by terms
                                            ' directly, and DAY divides terms by 360.
                                            Select Case terms_type
                                                Case "DAY"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    charge_amount = Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If

                                    Else

                                        ' Other charges under a set interest or service code get
                                        ' the same term scaling but no idloan_previous tag.
                                        If CBool(.Rows(i)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms), 2)
                                            End Select
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If
                                Else
                                    ' This branch runs when the loan's GL has neither an interest
                                    ' nor a service code. Only charges flagged interest_rate are
                                    ' term-scaled, and only here does days_divisor apply. E.g.
                                    ' loan 10000, percent 0.12 and 90 DAY terms: a divisor of 365
                                    ' gives 10000 × 0.12 × 90/365 = 295.89, while 0 gives 300.00.
                                    If interest_rate = True Then
                                        If CBool(.Rows(i)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms), 2)
                                            End Select
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    ElseIf CBool(.Rows(i)("percentage")) = True Then
                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                    End If
                                End If

                                ' net_proceed decides whether the amount reaches the debit/credit
                                ' pair. With it off, only debit2 or credit2 carries the amount and
                                ' the first pair stays 0.
                                If CBool(.Rows(i)("debit")) = True Then
                                    If net_proceed = False Then
                                        row2("debit") = 0
                                        row2("credit") = 0
                                        row2("debit2") = charge_amount
                                        row2("credit2") = 0
                                    Else
                                        row2("debit") = charge_amount
                                        row2("credit") = 0
                                        row2("debit2") = charge_amount
                                        row2("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        row2("debit") = 0
                                        row2("credit") = 0
                                        row2("debit2") = 0
                                        row2("credit2") = charge_amount
                                    Else
                                        row2("debit") = 0
                                        row2("credit") = charge_amount
                                        row2("debit2") = 0
                                        row2("credit2") = charge_amount
                                    End If
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(row2)
                                myBindingSourceTranDet.EndEdit()
                                ' Each charge row is saved as soon as it is added, along with the
                                ' still-pending principal row. An exception in a later charge
                                ' therefore leaves the earlier lines already in the database.
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Else
                                ' This branch handles charges on a non-debit GL account. When the
                                ' account flag is set, the client's register entry for this GL is
                                ' looked up.
                                Dim account_register_info As New ACCOUNT_REGISTER_ITEMS
                                If CBool(info1.account) = True Then
                                    account_register_info = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), .Rows(i)("idgl4"))
                                End If

                                'insert new row
                                Dim row2 As DataRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2("idloan") = Loan_ID
                                ' When a register doc_num is found, the row is linked to that
                                ' register entry. The amount from the first computation is then
                                ' used unchanged, and idloan_previous is left unset.
                                If account_register_info.doc_num <> Nothing Then
                                    row2("idaccount_register") = account_register_info.idaccount_register
                                    row2("doc_num_ar") = account_register_info.doc_num
                                Else
                                    If (interest_code <> "" Or service_code <> "") Then
                                        ' An interest-code charge here is tagged and term-scaled,
                                        ' with the fixed 360-day divisor for DAY terms.
                                        If idgl4 = interest_code Then
                                            row2("idloan_previous") = Loan_ID
                                            row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            'compute again
                                            If CBool(.Rows(i)("percentage")) = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        charge_amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                    Case "MONTH"
                                                        charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                    Case "YEAR"
                                                        charge_amount = Math.Round(loan_amount * percent * terms, 2)
                                                End Select
                                            Else
                                                charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If

                                        ElseIf idgl4 = service_code Then
                                            ' A service-code charge is tagged too, but its
                                            ' percentage is applied to the loan amount once
                                            ' whatever the terms_type, so 1% of 10000 is 100.00
                                            ' for any term length.
                                            row2("idloan_previous") = Loan_ID
                                            row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            'compute again
                                            If CBool(.Rows(i)("percentage")) = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                                    Case "MONTH"
                                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                                    Case "YEAR"
                                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                                End Select
                                            Else
                                                charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If

                                        ElseIf CBool(.Rows(i)("percentage")) = True Then
                                            charge_amount = Math.Round(loan_amount * percent, 2)
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    ElseIf CBool(.Rows(i)("percentage")) = True Then
                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                    Else
                                        charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                    End If
                                End If

                                row2("idgl4") = .Rows(i)("idgl4")
                                row2("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                row2("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                row2("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                row2("gl4_code") = info1.gl4_code
                                row2("gl4_name") = info1.gl4_name

                                ' Here the debit flag alone picks the side, and both column pairs
                                ' carry the amount without any net_proceed check.
                                If CBool(.Rows(i)("debit")) = True Then
                                    row2("debit") = charge_amount
                                    row2("credit") = 0
                                    row2("debit2") = charge_amount
                                    row2("credit2") = 0
                                Else
                                    row2("debit") = 0
                                    row2("credit") = charge_amount
                                    row2("debit2") = 0
                                    row2("credit2") = charge_amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(row2)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End If

                        Next
                    End If

                    ' This final save covers the principal row when no open charge was found.
                    ' MoveLast leaves the grid on the last line added.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()
                End With

                ' Totals and loan data are refreshed only after a run that got past the checks and
                ' saved.
                RefreshTotals()
                RefreshLoan()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally resets the cursor even when an exception was shown or a check exited early.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ' Repeated clicks add nothing while lines tagged with this loan's idloan_previous exist.
        ComputeNetProceed()
    End Sub

    Private Sub FillData_TranDet(id As Integer)
        Try
            ' Clearing every table first makes the filled "trandet" table index 0, which the other
            ' methods here read as Tables(0).
            myDataSetTranDet.Tables.Clear()

            ' The adapter's select command must already define an @idloan parameter; id picks
            ' which loan's lines are loaded.
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)

            ' Binding the grid through the binding source lets RemoveCurrent and MoveLast act on
            ' the row the user sees.
            dgvTranDet.DataSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' An empty table exits before the prompt is shown.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            Dim msg As MsgBoxResult
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            msg = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If msg = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the selected row deleted, and Update sends the delete. Once
                ' every line with this loan's idloan_previous is gone, the Select check in
                ' ComputeNetProceed finds no match, and a new compute appends a full set again.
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
