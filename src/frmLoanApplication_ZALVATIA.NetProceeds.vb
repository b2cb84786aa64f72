' Builds the loan's transaction-detail lines, its net-proceeds entries, from the loan header and
' its charge schedule, and also reloads and deletes those lines. ComputeNetProceed reads the
' single row in myDataSetLoan and adds one principal row. It then queries the open loan_charges of
' the loan's charge type and adds one row per charge into myDataSetTranDet. Each row is written
' back through myAdapterTranDet as it is added. FillData_TranDet must have loaded myDataSetTranDet
' before the compute or delete buttons are used, because both work on its Tables(0).
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

    'For entries

    'variables for floating data

    Private Sub ComputeNetProceed()
        ' The adapter, command and result table are local and are disposed in Finally. The early
        ' exits inside the Try also pass through Finally, so the cursor is always reset.
        Dim MyAdapter As New MySqlDataAdapter
        Dim SelectCommand As New MySqlCommand
        Dim mytable As New DataTable

        Try
            ' Because And does not short-circuit, both flags are tested. The method stops only
            ' when the user is neither admin nor holds the add right.
            If gbAdminStatus = False And AddRight = False Then
                Return
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' A Loan_ID of zero or less, meaning no saved loan, skips all work but still runs
            ' Finally.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' Lets the wait cursor paint before the database work blocks the UI thread.
                Application.DoEvents()

                'Compute principal amount
                Dim principal_amount As Double = 0
                ' The principal row is debited in both column pairs. Its idloan_previous link is
                ' what makes the guard above stop a second computation.
                principal_amount = ComputePrincipalAmount()

                'Input principal amount
                Dim Myrow As DataRow

                Myrow = myDataSetTranDet.Tables(0).NewRow
                Myrow = myDataSetTranDet.Tables(0).NewRow

                Myrow("idloan") = Loan_ID
                Myrow("idloan_previous") = Loan_ID
                Myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                Myrow("doc_num_ar") = Nothing
                Myrow("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
                Myrow("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                Myrow("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                Myrow("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                Myrow("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
                Myrow("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")
                Myrow("debit") = principal_amount
                Myrow("debit2") = principal_amount
                Myrow("credit") = 0
                Myrow("credit2") = 0

                myDataSetTranDet.Tables(0).Rows.Add(Myrow)

                'Variables
                Dim gl As GL_INFO
                gl = New GL_INFO

                Dim interest_gl_code, service_gl_code As String
                ' The interest and service codes come from the loan's own GL. They are compared
                ' below with each charge's idgl4 to decide term scaling and linking. gl is then
                ' reused per charge.
                gl = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
                interest_gl_code = gl.interest_code
                service_gl_code = gl.service_code
                Dim idloan_charges_type As String
                idloan_charges_type = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

                ' Only charges that are not closed for this charge type are read. The LEFT JOIN
                ' keeps charges whose GL has no gl4 row, with gl4_name null.
                Dim sql As String = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, " & _
                                    "lc.net_proceed, lc.days_divisor, g.gl4_name " & _
                                    "FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "

                SelectCommand.Connection = myConn
                SelectCommand.CommandText = sql
                ' The charge type goes in as a parameter rather than being concatenated into the
                ' SQL text.
                SelectCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
                mytable.Clear()

                MyAdapter.SelectCommand = SelectCommand
                MyAdapter.Fill(mytable)

                With mytable
                    If .Rows.Count > 0 Then
                        Dim terms As Decimal = 0
                        Dim loan_amount As Double = 0
                        ' terms is Decimal, so the divisions below such as terms / 12 use Decimal
                        ' arithmetic. The products with the Double loan_amount become Double
                        ' before rounding to cents.
                        terms = myDataSetLoan.Tables(0).Rows(0)("terms")
                        loan_amount = myDataSetLoan.Tables(0).Rows(0)("loan_amount")
                        For x As Integer = 0 To mytable.Rows.Count - 1
                            Dim amount As Double = 0
                            Dim percent2 As Decimal = 0
                            Dim debit_bool As Boolean = False
                            Dim idgl4 As String = ""
                            Dim interest_rate As Boolean = False
                            Dim net_proceed As Boolean = False
                            Dim gl4_name As String = ""

                            debit_bool = mytable.Rows(x)("debit")
                            idgl4 = mytable.Rows(x)("idgl4")
                            ' Concatenating with "" turns a null gl4_name from the LEFT JOIN into
                            ' an empty string.
                            gl4_name = mytable.Rows(x)("gl4_name") & ""
                            ' percent is stored as a whole percentage and cut to four decimals.
                            ' For example, 12 becomes 0.12 and 1.23456 becomes 0.0123.
                            percent2 = Math.Round(CDec(mytable.Rows(x)("percent")) / 100, 4)

                            ' This default amount is a flat share of the loan or the stored fixed
                            ' amount. It stays in force whenever a later Select Case meets a
                            ' terms_type other than DAY, MONTH or YEAR.
                            If CBool(mytable.Rows(x)("percentage")) Then
                                amount = Math.Round(loan_amount * percent2, 2)
                            Else
                                amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                            End If

                            ' The charge's own GL decides the branch. A debit-flagged GL goes into
                            ' the first branch and every other GL goes to the account-register
                            ' branch.
                            gl = GetGLCodeName(idgl4)

                            ' A null flag stays False, so the charge is treated as not
                            ' interest-rate based and not part of net proceeds.
                            If IsDBNull(mytable.Rows(x)("interest_rate")) = False Then interest_rate = mytable.Rows(x)("interest_rate")
                            If IsDBNull(mytable.Rows(x)("net_proceed")) = False Then net_proceed = mytable.Rows(x)("net_proceed")

                            ' The field is reset for every charge, so one charge's divisor never
                            ' carries over to the next.
                            days_divisor = 0 'This will be used for unearned item
                            If IsDBNull(mytable.Rows(x)("days_divisor")) = False Then
                                days_divisor = mytable.Rows(x)("days_divisor")
                            End If

                            If CBool(gl.debit) Then
                                Dim Sub_Row As DataRow

                                Sub_Row = myDataSetTranDet.Tables(0).NewRow
                                Sub_Row = myDataSetTranDet.Tables(0).NewRow

                                Sub_Row("idloan") = Loan_ID
                                Sub_Row("doc_num_ar") = Nothing
                                Sub_Row("idgl4") = mytable.Rows(x)("idgl4")
                                Sub_Row("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                Sub_Row("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                Sub_Row("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                Sub_Row("gl4_code") = gl.gl4_code
                                Sub_Row("gl4_name") = gl.gl4_name

                                ' When the loan GL defines either code, both inner branches
                                ' compute the same term-scaled amount. They differ only in that a
                                ' charge matching a code is linked to the loan through
                                ' idloan_previous and doc_num_loan. Example: loan 100000 at 12%
                                ' over 6 MONTH terms gives 100000 × 0.12 × 6/12 = 6000.
                                If interest_gl_code <> "" Or service_gl_code <> "" Then
                                    If idgl4 = interest_gl_code Or idgl4 = service_gl_code Then
                                        Sub_Row("idloan_previous") = Loan_ID
                                        Sub_Row("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                                        If CBool(mytable.Rows(x)("percentage")) Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(loan_amount * percent2 * CDec(terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent2 * CDec(terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent2 * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                        End If
                                    Else
                                        If CBool(mytable.Rows(x)("percentage")) Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(loan_amount * percent2 * CDec(terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent2 * CDec(terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent2 * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                        End If
                                    End If

                                Else
                                    ' This path is reached only when the loan GL defines neither
                                    ' code. The rate basis then comes from the charge's own
                                    ' interest_rate flag.
                                    If interest_rate = True Then 'Interest Rate Based Entry 
                                        If CBool(mytable.Rows(x)("percentage")) Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    ' DAY terms here divide by the charge's own
                                                    ' days_divisor, not 360. A null or zero days_divisor
                                                    ' uses the 360-day year.
                                                    amount = Math.Round(loan_amount * percent2 * CDec(terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent2 * CDec(terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent2 * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                        End If
                                    Else
                                        ' A percentage charge that is not interest-rate based is a
                                        ' flat percentage of the loan amount, with no term scaling.
                                        ' A fixed-amount charge keeps its stored amount.
                                        If CBool(mytable.Rows(x)("percentage")) Then amount = Math.Round(loan_amount * percent2, 2)
                                    End If
                                End If


                                ' net_proceed decides whether the amount also enters the debit and
                                ' credit pair. A charge outside net proceeds is recorded only in
                                ' debit2 or credit2, so it leaves debit and credit at zero.
                                If CBool(mytable.Rows(x)("debit")) Then
                                    If net_proceed = False Then
                                        Sub_Row("debit") = 0
                                        Sub_Row("credit") = 0
                                        Sub_Row("debit2") = amount
                                        Sub_Row("credit2") = 0
                                    Else
                                        Sub_Row("debit") = amount
                                        Sub_Row("credit") = 0
                                        Sub_Row("debit2") = amount
                                        Sub_Row("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        Sub_Row("debit") = 0
                                        Sub_Row("credit") = 0
                                        Sub_Row("debit2") = 0
                                        Sub_Row("credit2") = amount
                                    Else
                                        Sub_Row("debit") = 0
                                        Sub_Row("credit") = amount
                                        Sub_Row("debit2") = 0
                                        Sub_Row("credit2") = amount

                                    End If
                                End If

                                ' Each row is written to the database at once. Rows saved before a
                                ' later exception stay saved, and the Catch only shows the
                                ' message.
                                myDataSetTranDet.Tables(0).Rows.Add(Sub_Row)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            Else
                                'Account Register
                                Dim AR As ACCOUNT_REGISTER_ITEMS
                                AR = New ACCOUNT_REGISTER_ITEMS
                                ' A register lookup happens only for GLs flagged as account.
                                ' Otherwise AR stays a fresh instance, and the row falls through
                                ' to the amount rules below.
                                If CBool(gl.account) Then AR = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), mytable.Rows(x)("idgl4"))

                                Dim Sub_Row As DataRow

                                Sub_Row = myDataSetTranDet.Tables(0).NewRow
                                Sub_Row = myDataSetTranDet.Tables(0).NewRow

                                Sub_Row("idloan") = Loan_ID
                                ' When a register item is found, the row is tied to it and the
                                ' amount keeps the default worked out before the branch, with no
                                ' term scaling.
                                If AR.doc_num <> Nothing Then
                                    Sub_Row("idaccount_register") = AR.idaccount_register
                                    Sub_Row("doc_num_ar") = AR.doc_num
                                Else
                                    If interest_gl_code <> "" Or service_gl_code <> "" Then
                                        ' Only the interest code is scaled by the term. For
                                        ' example, 90 DAY terms at 12% on 100000 gives 100000 ×
                                        ' 0.12 × 90/360 = 3000.
                                        If idgl4 = interest_gl_code Then
                                            Sub_Row("idloan_previous") = Loan_ID
                                            Sub_Row("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                                            If CBool(mytable.Rows(x)("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = Math.Round(loan_amount * percent2 * CDec(terms / 360), 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(loan_amount * percent2 * CDec(terms / 12), 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(loan_amount * percent2 * terms, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                            End If
                                        ElseIf idgl4 = service_gl_code Then
                                            Sub_Row("idloan_previous") = Loan_ID
                                            Sub_Row("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                                            If CBool(mytable.Rows(x)("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        ' The service charge is a flat share of the loan
                                                        ' whatever the terms_type. For example, 2% of 100000
                                                        ' gives 2000 under DAY, MONTH or YEAR alike.
                                                        amount = Math.Round(loan_amount * percent2, 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(loan_amount * percent2, 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(loan_amount * percent2, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                            End If
                                        Else
                                            If CBool(mytable.Rows(x)("percentage")) Then
                                                amount = Math.Round(loan_amount * percent2, 2)
                                            Else
                                                amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                            End If
                                        End If
                                    Else
                                        If CBool(mytable.Rows(x)("percentage")) Then
                                            amount = Math.Round(loan_amount * percent2, 2)
                                        Else
                                            amount = Math.Round(CDbl(mytable.Rows(x)("amount")), 2)
                                        End If
                                    End If
                                End If

                                Sub_Row("idgl4") = mytable.Rows(x)("idgl4")
                                Sub_Row("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                Sub_Row("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                Sub_Row("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                Sub_Row("gl4_code") = gl.gl4_code
                                Sub_Row("gl4_name") = gl.gl4_name

                                ' Unlike the first branch, register-branch rows ignore net_proceed
                                ' and always carry the amount in both column pairs.
                                If CBool(mytable.Rows(x)("debit")) Then
                                    Sub_Row("debit") = amount
                                    Sub_Row("credit") = 0
                                    Sub_Row("debit2") = amount
                                    Sub_Row("credit2") = 0
                                Else
                                    Sub_Row("debit") = 0
                                    Sub_Row("credit") = amount
                                    Sub_Row("debit2") = 0
                                    Sub_Row("credit2") = amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(Sub_Row)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End If


                        Next
                    End If
                End With

                ' This save covers the principal row when no charges were found and the loop never
                ' called Update. MoveLast then selects the newest line in the grid.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()

                ' Totals and the loan are refreshed only after the lines are saved, so they read
                ' the stored rows.
                RefreshTotals()
                RefreshLoan()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mytable.Dispose()
            MyAdapter.Dispose()
            SelectCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ' Every precondition, including rights, posted status and an earlier computation, is
        ' checked inside ComputeNetProceed, so the button needs no guard of its own.
        ComputeNetProceed()
    End Sub

    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Clearing all tables before Fill means the rows always land in Tables(0), named
            ' "trandet". That is the index the other methods use.
            myDataSetTranDet.Tables.Clear()
            ' The adapter's select command must already hold an @idloan parameter. If it does not,
            ' the lookup throws and only a message is shown.
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            ' The binding source is rebound to the new table, and the grid to the binding source.
            ' RemoveCurrent and MoveLast then act on the rows just loaded.
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click

        Try
            ' This is the same rights and posted-status guard as in ComputeNetProceed, so posted
            ' loans cannot lose lines.
            If gbAdminStatus = False And AddRight = False Then
                Return
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' An empty table exits early, so RemoveCurrent is never called with no current row.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The removed row is deleted in the database by the Update that follows. Once
                ' every line with idloan_previous equal to the loan is gone, the compute button
                ' will build the lines again.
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
