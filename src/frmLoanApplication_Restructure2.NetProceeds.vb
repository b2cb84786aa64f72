' Builds and maintains the transaction-detail lines of a restructured loan. From the loaded loan
' row it adds a principal line and one line for each open charge of the loan's charge type. Each
' charge is priced as a fixed amount, a percentage of the loan amount, or a percentage prorated
' over the term, and the rows are sent to the database through the form's trandet adapter.
' FillData_TranDet must run first, because the compute and delete handlers both work on Tables(0)
' of the dataset it fills and on the binding source it wires to the grid. After each change the
' totals are refreshed through RefreshTotals, and the compute path also calls RefreshLoan.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the loan only from myDataSetLoan Rows(0), so that dataset must already hold the
    ''' current loan. New lines are built in memory and written by myAdapterTranDet.Update, which
    ''' sends every pending row in the table, so the principal line is saved by whichever Update
    ''' runs first.
    ''' </summary>
    Private Sub ComputeNetProceed()
        Dim dtCharges As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Dim rowLoanTran, rowAccountRegister As DataRow

        Dim principal_amount As Double

        Try
            ' Exits only when the user is neither admin nor holds the add right. The guards sit
            ' inside Try, so the Finally still resets the cursor after an early exit.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' Loan_ID is concatenated into the Select filter on the next check, so it must be a
            ' positive number before that filter is built.
            If Loan_ID <= 0 Then Exit Sub
            ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
            If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub

            ' DoEvents lets the wait cursor appear before the database work blocks the UI thread.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            principal_amount = 0
            principal_amount = ComputePrincipalAmount()


            ''-----------
            ''tran
            rowLoanTran = myDataSetTranDet.Tables(0).NewRow
            ' The principal line carries idloan_previous = Loan_ID, which is the marker the
            ' once-only check looks for. It puts the principal in both debit and debit2, so it
            ' counts in the net disbursed columns as well as the second pair.
            rowLoanTran = myDataSetTranDet.Tables(0).NewRow
            rowLoanTran("idloan") = Loan_ID
            rowLoanTran("idloan_previous") = Loan_ID
            rowLoanTran("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
            rowLoanTran("doc_num_ar") = Nothing
            rowLoanTran("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
            rowLoanTran("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
            rowLoanTran("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
            rowLoanTran("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
            rowLoanTran("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
            rowLoanTran("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")
            rowLoanTran("debit") = principal_amount
            rowLoanTran("debit2") = principal_amount
            rowLoanTran("credit") = 0
            rowLoanTran("credit2") = 0
            myDataSetTranDet.Tables(0).Rows.Add(rowLoanTran)
            ''-----------


            ''-----------
            ''rest loan charges
            Dim gl4 As GL_INFO = Nothing
            Dim interest_code, service_code As String
            Dim idloan_charges_type As String

            ' The loan's own account supplies the interest and service codes, which later decide
            ' which charges are prorated over the term and tagged to this loan.
            gl4 = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
            interest_code = gl4.interest_code
            service_code = gl4.service_code
            idloan_charges_type = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

            'close "0"
            myCommand.Connection = myConn
            ' Only charges of the loan's charge type with closed = '0' are used. The LEFT JOIN
            ' keeps a charge even when its account has no gl4 row.
            myCommand.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " _
                & "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
            myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            dtCharges.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtCharges)

            With dtCharges
                If .Rows.Count > 0 Then

                    Dim terms As Decimal = 0
                    Dim loan_amount As Double = 0
                    ' terms counts the units named by terms_type (DAY, MONTH or YEAR) and is used
                    ' only to prorate percentage charges.
                    terms = myDataSetLoan.Tables(0).Rows(0)("terms")
                    loan_amount = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                    For x As Integer = 0 To .Rows.Count - 1
                        Dim amount As Double = 0
                        Dim percentage As Decimal = 0
                        Dim debit As Boolean = False
                        Dim idgl4 As String = ""
                        Dim interestrate As Boolean = False
                        Dim netproceed As Boolean = False
                        Dim gl4_name As String = ""
                        debit = .Rows(x)("debit")
                        idgl4 = .Rows(x)("idgl4")
                        ' The LEFT JOIN gives DBNull when a charge's idgl4 has no gl4 row; it is
                        ' read as an empty name.
                        gl4_name = .Rows(x)("gl4_name") & ""
                        ' percent is stored as a whole percentage and scaled to a fraction rounded
                        ' to four places: 3 becomes 0.03 and 2.5 becomes 0.025.
                        percentage = Math.Round(CDec(.Rows(x)("percent")) / 100, 4)

                        ' This base amount is either a flat percentage of the loan amount or the
                        ' fixed amount. The branches below may replace it, and it is kept whenever
                        ' terms_type matches none of their cases. Example: loan_amount 10000 at
                        ' 0.03 gives 300.00.
                        If CBool(.Rows(x)("percentage")) = True Then
                            amount = Math.Round(loan_amount * percentage, 2)
                        Else
                            amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                        End If

                        ' gl4 now holds the charge's own account, replacing the loan's account
                        ' read earlier. Its debit and account flags choose the branch below.
                        gl4 = GetGLCodeName(idgl4)
                        If IsDBNull(.Rows(x)("interest_rate")) = False Then
                            interestrate = .Rows(x)("interest_rate")
                        End If
                        If IsDBNull(.Rows(x)("net_proceed")) = False Then
                            netproceed = .Rows(x)("net_proceed")
                        End If
                        ' days_divisor is reset for each charge so that a previous charge's
                        ' divisor does not carry over. It only affects DAY terms in the
                        ' interest-rate branch.
                        days_divisor = 0
                        If IsDBNull(.Rows(x)("days_divisor")) = False Then
                            days_divisor = .Rows(x)("days_divisor")
                        End If

                        ' Charges on a debit-type account become plain detail lines. All other
                        ' charges go to the second branch, which may link them to the client's
                        ' account register.
                        If gl4.debit Then
                            'debit Is True
                            rowLoanTran = myDataSetTranDet.Tables(0).NewRow
                            rowLoanTran = myDataSetTranDet.Tables(0).NewRow
                            rowLoanTran("idloan") = Loan_ID
                            rowLoanTran("doc_num_ar") = Nothing
                            rowLoanTran("idgl4") = .Rows(x)("idgl4")
                            rowLoanTran("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                            rowLoanTran("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                            rowLoanTran("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                            rowLoanTran("gl4_code") = gl4.gl4_code
                            rowLoanTran("gl4_name") = gl4.gl4_name

                            ' When the loan's account defines an interest or service code, a
                            ' charge matching either code is tagged to this loan through
                            ' idloan_previous and doc_num_loan. Percentage charges are prorated in
                            ' both sub-branches. Example: 10000 at 0.03 for 6 MONTH gives 10000 ×
                            ' 0.03 × 6/12 = 150.00, and for 90 DAY it gives 10000 × 0.03 × 90/360
                            ' = 75.00.
                            If interest_code <> "" Or service_code <> "" Then
                                If idgl4 = interest_code Or idgl4 = service_code Then
                                    ''interest code/service code

                                    rowLoanTran("idloan_previous") = Loan_ID
                                    rowLoanTran("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                    If CBool(.Rows(x)("percentage")) = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                amount = Math.Round((loan_amount * percentage * (terms / 360)), 2)
                                            Case "MONTH"
                                                amount = Math.Round((loan_amount * percentage * (terms / 12)), 2)
                                            Case "YEAR"
                                                amount = Math.Round((loan_amount * percentage * terms), 2)
                                        End Select
                                    Else
                                        amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                    End If
                                Else
                                    ''no interest code/service code
                                    If CBool(.Rows(x)("percentage")) = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                amount = Math.Round((loan_amount * percentage * (terms / 360)), 2)
                                            Case "MONTH"
                                                amount = Math.Round((loan_amount * percentage * (terms / 12)), 2)
                                            Case "YEAR"
                                                amount = Math.Round((loan_amount * percentage * terms), 2)
                                        End Select
                                    Else
                                        amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                    End If
                                End If

                            ElseIf interestrate Then
                                ' This branch is reached only when the loan's account has neither
                                ' an interest nor a service code and the charge is flagged
                                ' interest_rate. A DAY term divides by days_divisor when it is
                                ' positive, otherwise by 360. Example: 10000 at 0.03 for 90 days
                                ' with divisor 365 gives 300 × 90/365 = 73.97.
                                If CBool(.Rows(x)("percentage")) = True Then
                                    Select Case terms_type
                                        Case "DAY"
                                            amount = Math.Round((loan_amount * percentage * (terms / If(days_divisor > 0, days_divisor, 360))), 2)
                                        Case "MONTH"
                                            amount = Math.Round((loan_amount * percentage * (terms / 12)), 2)
                                        Case "YEAR"
                                            amount = Math.Round((loan_amount * percentage * terms), 2)
                                    End Select
                                Else
                                    amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                End If

                            Else
                                ''not including interest code or service code
                                If CBool(.Rows(x)("percentage")) = True Then amount = Math.Round(loan_amount * percentage, 2)
                            End If

                            'debit Is True
                            'net_proceed Is TRUE
                            If CBool(.Rows(x)("debit")) = True Then
                                ' The side follows the charge's own debit column, not the
                                ' account's flag. When net_proceed is false, the amount goes only
                                ' to debit2 or credit2, and debit and credit stay zero, so the
                                ' charge is left out of the net disbursed.
                                If netproceed = False Then
                                    rowLoanTran("debit") = 0 '' do not affect net disbursed
                                    rowLoanTran("credit") = 0
                                    rowLoanTran("debit2") = amount
                                    rowLoanTran("credit2") = 0
                                Else
                                    rowLoanTran("debit") = amount
                                    rowLoanTran("credit") = 0
                                    rowLoanTran("debit2") = amount
                                    rowLoanTran("credit2") = 0
                                End If
                                'debit Is FALSE
                            Else
                                'net_proceed Is FALSE
                                If netproceed = False Then
                                    rowLoanTran("debit") = 0
                                    rowLoanTran("credit") = 0 '' do not affect net disbursed
                                    rowLoanTran("debit2") = 0
                                    rowLoanTran("credit2") = amount
                                Else
                                    'net_proceed Is TRUE
                                    rowLoanTran("debit") = 0
                                    rowLoanTran("credit") = amount
                                    rowLoanTran("debit2") = 0
                                    rowLoanTran("credit2") = amount
                                End If
                            End If

                            ' Updating after each charge writes this row together with any
                            ' still-pending rows, which includes the principal line on the first
                            ' pass.
                            myDataSetTranDet.Tables(0).Rows.Add(rowLoanTran)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        Else
                            'debit Is False
                            Dim ar As ACCOUNT_REGISTER_ITEMS = Nothing
                            ' The register entry is looked up only when the charge's account is
                            ' flagged as an account-register account.
                            If gl4.account Then
                                ar = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), .Rows(x)("idgl4"))
                            End If

                            rowAccountRegister = myDataSetTranDet.Tables(0).NewRow
                            rowAccountRegister = myDataSetTranDet.Tables(0).NewRow
                            rowAccountRegister("idloan") = Loan_ID

                            ' A charge that already has a register entry is linked to it by
                            ' idaccount_register and doc_num_ar. It keeps the base amount computed
                            ' above and is not tagged with idloan_previous.
                            If ar.doc_num <> Nothing Then
                                'has account register
                                rowAccountRegister("idaccount_register") = ar.idaccount_register
                                rowAccountRegister("doc_num_ar") = ar.doc_num
                            Else

                                If interest_code <> "" Or service_code <> "" Then
                                    ' Interest charges are prorated over the term using 360 days,
                                    ' 12 months or whole years, while service charges take the
                                    ' plain percentage whatever terms_type is. Example: 10000 at
                                    ' 0.02 for 6 MONTH gives 100.00 as interest but 200.00 as
                                    ' service.
                                    If idgl4 = interest_code Then
                                        '' it is an interest code
                                        rowAccountRegister("idloan_previous") = Loan_ID
                                        rowAccountRegister("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")


                                        If CBool(.Rows(x)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round((loan_amount * percentage * (terms / 360)), 2)
                                                Case "MONTH"
                                                    amount = Math.Round((loan_amount * percentage * (terms / 12)), 2)
                                                Case "YEAR"
                                                    amount = Math.Round((loan_amount * percentage * terms), 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                        End If
                                    ElseIf idgl4 = service_code Then
                                        rowAccountRegister("idloan_previous") = Loan_ID
                                        rowAccountRegister("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")


                                        If CBool(.Rows(x)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round((loan_amount * percentage), 2)
                                                Case "MONTH"
                                                    amount = Math.Round((loan_amount * percentage), 2)
                                                Case "YEAR"
                                                    amount = Math.Round((loan_amount * percentage), 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                        End If
                                    Else

                                        If CBool(.Rows(x)("percentage")) = True Then
                                            amount = Math.Round(loan_amount * percentage, 2)
                                        Else
                                            amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                        End If

                                    End If

                                Else

                                    If CBool(.Rows(x)("percentage")) = True Then
                                        amount = Math.Round(loan_amount * percentage, 2)
                                    Else
                                        amount = Math.Round(CDbl(.Rows(x)("amount")), 2)
                                    End If

                                End If

                            End If

                            rowAccountRegister("idgl4") = .Rows(x)("idgl4")
                            rowAccountRegister("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                            rowAccountRegister("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                            rowAccountRegister("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                            rowAccountRegister("gl4_code") = gl4.gl4_code
                            rowAccountRegister("gl4_name") = gl4.gl4_name

                            ' Unlike the debit-type branch, net_proceed is ignored here. The
                            ' amount goes into both the net column and the second column on
                            ' whichever side the charge's debit flag picks.
                            If CBool(.Rows(x)("debit")) = True Then

                                rowAccountRegister("debit") = amount
                                rowAccountRegister("credit") = 0
                                rowAccountRegister("debit2") = amount
                                rowAccountRegister("credit2") = 0
                            Else
                                rowAccountRegister("debit") = 0
                                rowAccountRegister("credit") = amount
                                rowAccountRegister("debit2") = 0
                                rowAccountRegister("credit2") = amount
                            End If
                            myDataSetTranDet.Tables(0).Rows.Add(rowAccountRegister)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End If
                    Next
                End If
                ''-----------

                myBindingSourceTranDet.EndEdit()
                ' This final Update is what saves the principal line when the query found no
                ' charges. MoveLast then puts the grid on the newest line.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()
            End With

            ' Totals and loan figures are refreshed only when the whole computation succeeds,
            ' because the Catch exits before reaching these calls.
            RefreshTotals()
            RefreshLoan()


        Catch ex As Exception
            ' Rows added before the failure stay in the table. Once the principal line is there,
            ' the once-only check stops a rerun until the table is reloaded.
            MsgBox(ex.Message)
            Exit Sub

        Finally
            ' Only the local query objects are disposed here, while the form's trandet adapter and
            ' dataset remain in use.
            dtCharges.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()

            Cursor = Cursors.Default

        End Try
    End Sub


    ''' <summary>
    ''' Each loan is computed once. Later clicks stop at the once-only check unless every line
    ''' tagged with idloan_previous has been deleted.
    ''' </summary>
    Private Sub ButtonCompute_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCompute.Click
        ComputeNetProceed()
    End Sub

    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters.Item("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDeleteItem.Click
        Try
            ' Uses the same permission and posted checks as the compute path, so posted loans
            ' cannot lose lines.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub


            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete the
            ' line.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the grid's selected row deleted, and Update sends the delete
                ' to the database. If every line tagged with idloan_previous is removed,
                ' ComputeNetProceed can run again.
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
