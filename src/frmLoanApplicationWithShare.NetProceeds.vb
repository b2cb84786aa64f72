' Builds the accounting lines of a loan on this form: one principal debit, then one line for each
' open charge of the loan's charge type, with each line saved through the detail adapter as it is
' added. ComputeNetProceed reads the loan header from row 0 of myDataSetLoan and the charge setup
' from the loan_charges table. It writes into the detail table that FillData_TranDet loads into
' myDataSetTranDet, so that load must run first. Compute and delete do nothing unless the user is
' admin or has add rights and the loan is not posted, and both refresh the totals afterwards.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the principal line and the charge lines for Loan_ID. Each charge amount is either a
    ''' fixed amount or a rate times the loan amount, scaled by the terms according to the form's
    ''' terms_type and the branch the charge falls into.
    ''' </summary>
    Private Sub ComputeNetProceed()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            ' retrieve loan charges and compute values
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            ' A posted loan keeps its lines as they are.
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' An id of zero or less means the loan has not been saved, so there is nothing to
            ' attach the lines to.
            If Loan_ID <= 0 Then Exit Sub
            ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
            If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub

            ' The Finally block puts the default cursor back on every exit path after this point.
            Cursor = Cursors.WaitCursor
            ' Lets the form repaint so the wait cursor shows before the database work starts.
            Application.DoEvents()

            ' compute for principal loan 
            Dim principal_amount As Double = 0.0
            principal_amount = ComputePrincipalAmount()

            ' debit to account receivable
            Dim newRow As DataRow
            ' This principal line carries idloan_previous = Loan_ID, and that tag is what makes
            ' the guard above stop any later call.
            newRow = myDataSetTranDet.Tables(0).NewRow()
            newRow = myDataSetTranDet.Tables(0).NewRow()
            newRow("idloan") = Loan_ID
            newRow("idloan_previous") = Loan_ID
            newRow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
            newRow("doc_num_ar") = Nothing
            newRow("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
            newRow("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
            newRow("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
            newRow("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
            newRow("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
            newRow("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")
            newRow("debit") = principal_amount
            newRow("debit2") = principal_amount
            newRow("credit") = 0
            newRow("credit2") = 0
            myDataSetTranDet.Tables(0).Rows.Add(newRow)

            Dim GL As New GL_INFO
            ' GL holds the loan's own account only until the loop, which reuses GL for each
            ' charge. The two codes are therefore copied out here first.
            GL = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
            ' service_code takes the account's interest_code and unearned_service_code takes its
            ' service_code. A charge whose account matches one of them is treated as interest or
            ' service of this loan.
            Dim service_code As String = GL.interest_code
            Dim unearned_service_code As String = GL.service_code
            Dim idloan_charges_type As String = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

            ' add rest 
            cmd.Connection = myConn
            ' Only open charges (closed='0') of the loan's charge type are read. The LEFT JOIN
            ' keeps charges whose account has no gl4 row, which is why gl4_name is checked for
            ' null below.
            cmd.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
            cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

            dt.Clear()
            da.SelectCommand = cmd
            da.Fill(dt)

            With dt

                ' With no charges, only the principal line is added, and it is saved by the Update
                ' after the loop.
                If .Rows.Count > 0 Then
                    Dim terms As Decimal = 0.0
                    Dim loan_amount As Double = 0.0
                    ' A null terms or loan_amount cannot convert and ends the run in the Catch
                    ' block.
                    terms = myDataSetLoan.Tables(0).Rows(0)("terms")
                    loan_amount = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                    For i As Integer = 0 To .Rows.Count - 1
                        ' amount starts at zero for each charge. A rate-based charge whose
                        ' terms_type is not DAY, MONTH or YEAR stays at zero, because the Select
                        ' Case blocks have no Else.
                        Dim amount As Double = 0.0
                        Dim percent As Decimal = 0.0
                        Dim debit As Boolean = False
                        Dim idgl4 As String = ""
                        Dim interest_rate As Boolean = False
                        Dim net_proceed As Boolean = False
                        Dim gl4_name As String = ""

                        debit = .Rows(i)("debit")
                        idgl4 = .Rows(i)("idgl4")
                        If Not IsDBNull(.Rows(i)("gl4_name")) Then
                            gl4_name = .Rows(i)("gl4_name")
                        End If
                        ' The percent column holds a whole-number percentage. For example, 12.5
                        ' becomes 0.125, and rounding to 4 places turns 1.23456 into 0.0123.
                        percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)

                        ' From here GL describes the charge's own account. Its debit and account
                        ' flags pick the branch below.
                        GL = GetGLCodeName(idgl4)

                        If Not IsDBNull(.Rows(i)("interest_rate")) Then
                            interest_rate = .Rows(i)("interest_rate")
                        End If

                        If Not IsDBNull(.Rows(i)("net_proceed")) Then
                            net_proceed = .Rows(i)("net_proceed")
                        End If

                        ' days_divisor is a form-level field, so it is reset for each charge to
                        ' stop one charge's divisor carrying into the next.
                        days_divisor = 0
                        If Not IsDBNull(.Rows(i)("days_divisor")) Then
                            days_divisor = .Rows(i)("days_divisor")
                        End If


                        ' Branch for accounts flagged as debit. The register lookup in the other
                        ' branch is not used here.
                        If GL.debit = True Then
                            ' debit charges
                            ' loan receivable
                            newRow = myDataSetTranDet.Tables(0).NewRow()
                            newRow = myDataSetTranDet.Tables(0).NewRow()
                            newRow("idloan") = Loan_ID
                            newRow("doc_num_ar") = Nothing
                            newRow("idgl4") = .Rows(i)("idgl4")
                            newRow("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                            newRow("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                            newRow("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                            newRow("gl4_code") = GL.gl4_code
                            newRow("gl4_name") = GL.gl4_name

                            
                            If service_code <> "" Or unearned_service_code <> "" Then
                                ' interest rate or service charge or unearned service charge
                                ' previous loan
                                If idgl4 = service_code Or idgl4 = unearned_service_code Then
                                    newRow("idloan_previous") = Loan_ID
                                    newRow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                                    If .Rows(i)("percentage") = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                            Case "MONTH"
                                                ' Here MONTH multiplies by the full term. For
                                                ' example, 10,000 at 2 percent for 6 months gives
                                                ' 1,200.00.
                                                amount = Math.Round(loan_amount * percent * terms, 2)
                                            Case "YEAR"
                                                amount = Math.Round(loan_amount * percent * terms, 2)
                                        End Select
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If
                                Else

                                    If .Rows(i)("percentage") = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                            Case "MONTH"
                                                ' For charges that do not match, MONTH divides the
                                                ' term by 12. The same 10,000 at 2 percent for 6
                                                ' months gives 100.00.
                                                amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                            Case "YEAR"
                                                amount = Math.Round(loan_amount * percent * terms, 2)
                                        End Select
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If
                                End If
                            Else
                                ' This branch runs only when both codes are empty, and the charge
                                ' row's interest_rate flag then picks the term-scaled formula.
                                If interest_rate Then

                                    ' other interest
                                    If .Rows(i)("percentage") = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                ' The divisor comes from the charge row; a null or
                                                ' zero divisor uses the 360-day year. For example
                                                ' 10,000 at 0.05 for 90 days with divisor 365 gives 61.64.
                                                amount = Math.Round(loan_amount * percent * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                            Case "MONTH"
                                                amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                            Case "YEAR"
                                                amount = Math.Round(loan_amount * percent * terms, 2)
                                        End Select
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If

                                Else
                                    ' for other charges
                                    If .Rows(i)("percentage") = True Then
                                        ' Other rate-based charges ignore the term. For example,
                                        ' 10,000 at 1.5 percent gives 150.00.
                                        amount = Math.Round(loan_amount * percent, 2)
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If
                                End If
                                
                            End If

                            ' The side comes from the charge row's own debit column, not from
                            ' GL.debit. The amount goes into debit and debit2, or into credit and
                            ' credit2, and the other pair is set to zero.
                            If .Rows(i)("debit") = True Then
                                ' debit
                                If net_proceed = False Then
                                    newRow("debit") = amount
                                    newRow("credit") = 0
                                    newRow("debit2") = amount
                                    newRow("credit2") = 0
                                Else
                                    newRow("debit") = amount
                                    newRow("credit") = 0
                                    newRow("debit2") = amount
                                    newRow("credit2") = 0
                                End If
                            Else
                                ' credit
                                If net_proceed = False Then
                                    newRow("debit") = 0
                                    newRow("credit") = amount
                                    newRow("debit2") = 0
                                    newRow("credit2") = amount
                                Else
                                    newRow("debit") = 0
                                    newRow("credit") = amount
                                    newRow("debit2") = 0
                                    newRow("credit2") = amount
                                End If
                            End If


                            myDataSetTranDet.Tables(0).Rows.Add(newRow)

                            myBindingSourceTranDet.EndEdit()
                            ' Each line is saved right after it is added. If a later charge fails,
                            ' the earlier lines and the principal line stay, and the guard then
                            ' blocks another compute.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        Else
                            ' AR is filled only for accounts flagged as account. For other
                            ' accounts AR stays a new empty instance and the register path is
                            ' skipped.
                            Dim AR As New ACCOUNT_REGISTER_ITEMS
                            If GL.account Then
                                ' account register balance
                                AR = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), .Rows(i)("idgl4"))
                            End If

                            newRow = myDataSetTranDet.Tables(0).NewRow()
                            newRow = myDataSetTranDet.Tables(0).NewRow()
                            newRow("idloan") = Loan_ID
                            ' other interest
                            If AR.doc_num <> Nothing Then
                                newRow("idaccount_register") = AR.idaccount_register
                                newRow("doc_num_ar") = AR.doc_num

                                If interest_rate Then
                                    If .Rows(i)("percentage") = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                            Case "MONTH"
                                                amount = Math.Round(loan_amount * percent * terms, 2)
                                            Case "YEAR"
                                                amount = Math.Round(loan_amount * percent * terms, 2)
                                        End Select
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If
                                Else
                                    If .Rows(i)("percentage") = True Then
                                        amount = Math.Round(loan_amount * percent, 2)
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If
                                End If
                            Else
                                ' No register entry was found. The charge is then sorted by the
                                ' two codes captured before the loop.
                                If service_code <> "" Or unearned_service_code <> "" Then
                                    ' interest rate or service charge or unearned service charge
                                    ' previous loan
                                    If idgl4 = service_code Then
                                        newRow("idloan_previous") = Loan_ID
                                        newRow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                                        If .Rows(i)("percentage") = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(.Rows(i)("amount"), 2)
                                        End If
                                    Else
                                        ' unearned service charge
                                        If idgl4 = unearned_service_code Then
                                            newRow("idloan_previous") = Loan_ID
                                            newRow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                                            If .Rows(i)("percentage") = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = Math.Round(loan_amount * percent, 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(loan_amount * percent, 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(loan_amount * percent, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(.Rows(i)("amount"), 2)
                                            End If
                                        Else
                                            ' other interest
                                            If interest_rate Then
                                                If .Rows(i)("percentage") = True Then
                                                    Select Case terms_type
                                                        Case "DAY"
                                                            amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                        Case "MONTH"
                                                            amount = Math.Round(loan_amount * percent * terms, 2)
                                                        Case "YEAR"
                                                            amount = Math.Round(loan_amount * percent * terms, 2)
                                                    End Select
                                                Else
                                                    amount = Math.Round(.Rows(i)("amount"), 2)
                                                End If
                                            Else
                                                If .Rows(i)("percentage") = True Then
                                                    amount = Math.Round(loan_amount * percent, 2)
                                                Else
                                                    amount = Math.Round(.Rows(i)("amount"), 2)
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    ' other charges
                                    If .Rows(i)("percentage") = True Then
                                        amount = Math.Round(loan_amount * percent, 2)
                                    Else
                                        amount = Math.Round(.Rows(i)("amount"), 2)
                                    End If
                                End If
                            End If


                            ' The account and client fields are set after the amount, the same way
                            ' for every path in this branch.
                            newRow("idgl4") = .Rows(i)("idgl4")
                            newRow("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                            newRow("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                            newRow("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                            newRow("gl4_code") = GL.gl4_code
                            newRow("gl4_name") = GL.gl4_name
                           
                            ' As in the debit branch, the side follows the charge row's debit
                            ' column.
                            If .Rows(i)("debit") = True Then
                                newRow("debit") = amount
                                newRow("credit") = 0
                                newRow("debit2") = amount
                                newRow("credit2") = 0
                            Else
                                newRow("debit") = 0
                                newRow("credit") = amount
                                newRow("debit2") = 0
                                newRow("credit2") = amount
                            End If

                            myDataSetTranDet.Tables(0).Rows.Add(newRow)

                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End If


                    Next
                End If

                ' This final save is the one that stores the principal line when there are no
                ' charges. MoveLast selects the newest line.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()

            End With

            ' Refreshes the totals and the loan header after the new lines are stored.
            RefreshTotals()
            RefreshLoan()

        Catch ex As Exception
            ' Errors only show a message. Lines already saved stay in the table.
            MsgBox(ex.Message)
        Finally
            ' Disposes the query objects and restores the cursor whether or not the compute
            ' succeeded.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ' Compute does nothing if the loan already has lines tagged with idloan_previous.
        ComputeNetProceed()

    End Sub

    ''' <summary>
    ''' Loads the detail lines of loan id and binds them to the grid.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Clearing the tables makes the filled "trandet" table index 0, and every other method
            ' here reads Tables(0).
            myDataSetTranDet.Tables.Clear()
            ' The adapter's select command must already have an @idloan parameter.
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected detail line and saves the deletion at once.
    ''' </summary>
    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click
        ' delete  item from table
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' An empty table leaves nothing to delete.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Text) <> MsgBoxResult.Yes Then Exit Sub

            ' RemoveCurrent marks the bound row deleted, and Update sends the delete to the
            ' database. Deleted rows drop out of Select, so removing every line tagged with
            ' idloan_previous lets Compute run again.
            myBindingSourceTranDet.RemoveCurrent()
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

            ' Totals are recomputed after the deletion.
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
