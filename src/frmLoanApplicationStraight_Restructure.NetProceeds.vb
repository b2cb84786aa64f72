' Builds the transaction-detail lines for a loan's proceeds: one principal line, then one line for
' each open charge of the loan's charge type. Each line is added to the first table of
' myDataSetTranDet and saved through myAdapterTranDet. Each charge amount is either a flat share
' of the loan amount, a fixed amount, or a share scaled by the loan term. Which of these applies
' depends on the charge's flags, on whether the charge account matches the loan account's interest
' or service code, and on terms_type. The loan header is read from the first row of myDataSetLoan.
' RefreshTotals and RefreshLoan run once the lines are saved.
Imports MySql.Data.MySqlClient



Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

#Region "REPRINTS"


#End Region

    '
    '
    '  PROCEEDS COMPUTATIONS
    '
    '
    Private Sub ComputeNetProceed()

        '
        '  COMPUTE CLIENTS PROCEED
        '

        '  MAIN LOAN
        'GET PRINCIPAL AMOUNT
        '  GET TERMS
        '  GET TERMS APPLIED
        '  GET PENALTY RATE

        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try

            ' Users who are neither admin nor hold AddRight get nothing added. A posted loan is
            ' also left untouched. Exit Sub inside the Try still runs the Finally block, so the
            ' cursor is restored.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' Only a loan with a positive Loan_ID gets lines. A zero or negative id falls straight
            ' through to Finally.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub

                ' The wait cursor is set and DoEvents lets it repaint before the database work
                ' starts. Finally puts it back, including after an exception.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                '
                ' PRINCIPAL AMOUNT
                '
                Dim principal_proceed As Double = 0
                ' The principal line uses ComputePrincipalAmount's result. The charge formulas
                ' below use loan_amount from the loan row instead, so the two figures can differ.
                principal_proceed = ComputePrincipalAmount()
                Dim dr As DataRow
                dr = myDataSetTranDet.Tables(0).NewRow
                dr = myDataSetTranDet.Tables(0).NewRow


                ' Setting idloan_previous to Loan_ID on the principal line is what the guard above
                ' looks for, so a second call for the same loan exits early.
                dr.Item("idloan") = Loan_ID
                dr.Item("idloan_previous") = Loan_ID
                dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                dr.Item("doc_num_ar") = Nothing
                dr.Item("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
                dr.Item("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                dr.Item("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                dr.Item("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                dr.Item("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
                dr.Item("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")

                ' The principal counts in both column pairs. Charge lines below may fill only the
                ' "2" columns.
                dr.Item("debit") = principal_proceed
                dr.Item("debit2") = principal_proceed


                dr.Item("credit") = 0
                dr.Item("credit2") = 0

                ' The row is only added to the in-memory table here. It reaches the database at
                ' the first Update call, either inside the loop or after it.
                myDataSetTranDet.Tables(0).Rows.Add(dr)

                '
                '  GET INTEREST AND SERVICE CODE
                '

                Dim glcodename As New GL_INFO
                ' The interest and service codes are taken from the loan's own GL account and
                ' copied to locals. glcodename is reused for each charge account later, so these
                ' locals keep the loan's values. When both codes are empty, every charge takes the
                ' non-restructure branches.
                glcodename = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
                Dim interest_code As String = glcodename.interest_code
                Dim service_code As String = glcodename.service_code


                '
                '
                '  COMPUTE FOR THE REST OF THE CHARGES
                '
                '

                Dim StrSearch As String
                Dim terms_applied As Decimal
                Dim principal As Double
                Dim idgl4_analysis As String
                Dim proceed_decimal As Decimal
                Dim idloan_charges_type As String
                Dim computed_amount As Double
                Dim isDebit As Boolean
                Dim interest_rate As Boolean
                Dim net_proceed As Boolean
                Dim gl4_name As String
                Dim row As Integer

                ' The charge type stored on the loan selects which set of loan_charges rows
                ' applies.
                idloan_charges_type = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

                ' Only open charges (closed='0') of that type are read. The LEFT JOIN keeps a
                ' charge whose GL row is missing, with a null gl4_name that is guarded against
                ' below.
                StrSearch = "SELECT lc.idgl4, lc.percentage, " & _
                            "lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name " & _
                            "FROM loan_charges lc " & _
                            "LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " & _
                            "WHERE lc.idloan_charges_type=@idloan_charges_type " & _
                            "AND lc.closed='0' "

                cmd.Connection = myConn
                cmd.CommandText = StrSearch
                ' The charge type is passed as a parameter rather than concatenated into the SQL.
                cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)


                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt

                    If .Rows.Count > 0 Then

                        terms_applied = 0
                        principal = 0
                        ' Terms and loan amount are read once and shared by every charge row.
                        terms_applied = myDataSetLoan.Tables(0).Rows(0)("terms")
                        principal = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                        'FOR SERVICE CHARGE AND od int
                        For row = 0 To .Rows.Count - 1

                            ' Assigning Nothing to a Double, Decimal or Boolean gives 0 or False.
                            ' Every charge therefore starts from zero and False, and a null column
                            ' below keeps that value.
                            computed_amount = Nothing
                            proceed_decimal = Nothing


                            isDebit = Nothing
                            idgl4_analysis = ""
                            interest_rate = Nothing
                            net_proceed = Nothing
                            gl4_name = ""
                            isDebit = dt.Rows(row)("debit")
                            idgl4_analysis = dt.Rows(row)("idgl4")
                            If Not IsDBNull(dt.Rows(row)("gl4_name")) Then gl4_name = dt.Rows(row)("gl4_name")
                            ' Percent becomes a fraction rounded to four places. For example, 2.5
                            ' gives 0.025 and 1.23456 gives 0.0123.
                            proceed_decimal = Decimal.Round(CDec(dt.Rows(row)("percent")) / 100, 4)


                            ' This default amount is a flat share of the loan amount or the fixed
                            ' amount. The branches below may replace it, and whenever terms_type
                            ' matches none of DAY, MONTH or YEAR, it is the value that stays.
                            If dt.Rows(row)("percentage") Then

                                computed_amount = Math.Round(principal * proceed_decimal, 2)

                            Else 'if amount

                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)

                            End If

                            ' glcodename now describes the charge's own account. Its debit and
                            ' account flags choose the branch below, and its code and name fill
                            ' the line.
                            glcodename = GetGLCodeName(idgl4_analysis)

                            If Not IsDBNull(dt.Rows(row)("interest_rate")) Then interest_rate = dt.Rows(row)("interest_rate")
                            If Not IsDBNull(dt.Rows(row)("net_proceed")) Then net_proceed = dt.Rows(row)("net_proceed")
                            ' days_divisor is reset for each charge, so a null column leaves 0.
                            ' The non-restructure DAY formula treats 0 as 360.
                            days_divisor = 0
                            If Not IsDBNull(dt.Rows(row)("days_divisor")) Then days_divisor = dt.Rows(row)("days_divisor")

                            ' Accounts flagged debit build their line here. Other accounts go to
                            ' the account-register branch further down.
                            If glcodename.debit Then

                                dr = myDataSetTranDet.Tables(0).NewRow
                                dr = myDataSetTranDet.Tables(0).NewRow

                                dr.Item("idloan") = Loan_ID
                                dr.Item("doc_num_ar") = Nothing
                                dr.Item("idgl4") = dt.Rows(row)("idgl4")
                                dr.Item("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                dr.Item("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                dr.Item("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                dr.Item("gl4_code") = glcodename.gl4_code
                                dr.Item("gl4_name") = glcodename.gl4_name

                                'RESTRUCTURING
                                If interest_code <> "" Or service_code <> "" Then

                                    ' A charge posted to the loan's interest or service account is
                                    ' tagged with idloan_previous and doc_num_loan. The guard at
                                    ' the top therefore also finds these lines. Percentage charges
                                    ' are scaled by the term: 100000 × 0.02 over 6 MONTH gives
                                    ' 100000 × 0.02 × 6/12 = 1000, and 90 DAY gives 100000 × 0.02
                                    ' × 90/360 = 500.
                                    If idgl4_analysis = interest_code Or idgl4_analysis = service_code Then 'SET TO OB
                                        dr.Item("idloan_previous") = Loan_ID
                                        dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                        If dt.Rows(row)("percentage") Then 'if percentage
                                            Select Case terms_type
                                                Case "DAY"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 360), 2)
                                                Case "MONTH"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                Case "YEAR"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                            End Select
                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If

                                    Else 'if not losses and current int, if percentage
                                        ' Other charges on a loan whose codes are set use the same
                                        ' term scaling but carry no idloan_previous tag.
                                        If dt.Rows(row)("percentage") Then 'if percentage
                                            Select Case terms_type
                                                Case "DAY"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 360), 2)
                                                Case "MONTH"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                Case "YEAR"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                            End Select
                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If
                                    End If
                                Else 'if not restructred and interest
                                    ' Without interest or service codes, only charges flagged
                                    ' interest_rate are scaled by the term.
                                    If interest_rate = True Then
                                        If dt.Rows(row)("percentage") Then 'if percentage

                                            Select Case terms_type
                                                Case "DAY"
                                                    ' Outside a restructure, interest is scaled by the
                                                    ' charge's own days_divisor rather than 360; a zero
                                                    ' or missing days_divisor takes 360.
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / If(days_divisor > 0, days_divisor, 360)), 2)
                                                ' MONTH and YEAR scale the same way as in the
                                                ' branches above. Only DAY uses days_divisor here:
                                                ' with a divisor of 365, 73 days at 2% on 100000
                                                ' gives 400.
                                                Case "MONTH"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                Case "YEAR"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                            End Select

                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If
                                    Else
                                        ' A non-interest percentage charge stays a flat share of
                                        ' the loan amount. A fixed-amount charge keeps its
                                        ' default.
                                        If dt.Rows(row)("percentage") Then computed_amount = Math.Round(principal * proceed_decimal, 2)
                                    End If
                                End If


                                'end set ob

                                If dt.Rows(row)("debit") Then
                                    ' The side of the line comes from the charge row's debit
                                    ' column, not from the account's debit flag. When net_proceed
                                    ' is False, the amount goes only to debit2 or credit2. When it
                                    ' is True, it also goes to debit or credit, so those columns
                                    ' total only the charges flagged net_proceed.
                                    If net_proceed = False Then
                                        dr.Item("debit") = 0
                                        dr.Item("credit") = 0
                                        dr.Item("debit2") = computed_amount
                                        dr.Item("credit2") = 0
                                    Else 'subtract
                                        dr.Item("debit") = computed_amount
                                        dr.Item("credit") = 0
                                        dr.Item("debit2") = computed_amount
                                        dr.Item("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        dr.Item("debit") = 0
                                        dr.Item("credit") = 0
                                        dr.Item("debit2") = 0
                                        dr.Item("credit2") = computed_amount
                                    Else 'subtract
                                        dr.Item("debit") = 0
                                        dr.Item("credit") = computed_amount
                                        dr.Item("debit2") = 0
                                        dr.Item("credit2") = computed_amount
                                    End If
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(dr)

                                myBindingSourceTranDet.EndEdit()
                                ' Each line is saved as soon as it is built. On the first charge
                                ' this Update also writes the pending principal line.
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Else

                                '
                                '   IF ACCOUNT
                                '
                                Dim arItems As New ACCOUNT_REGISTER_ITEMS

                                ' The account register is looked up only for accounts flagged
                                ' account. Otherwise arItems stays a fresh instance whose doc_num
                                ' is checked next.
                                If glcodename.account Then
                                    arItems = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), dt.Rows(row)("idgl4"))
                                End If

                                dr = myDataSetTranDet.Tables(0).NewRow
                                dr = myDataSetTranDet.Tables(0).NewRow

                                dr.Item("idloan") = Loan_ID

                                ' When a register document is found, the line links to it and
                                ' keeps the default flat or fixed amount. In that case no term
                                ' scaling or idloan_previous tag applies.
                                If Not arItems.doc_num = Nothing Then
                                    dr.Item("idaccount_register") = arItems.idaccount_register
                                    dr.Item("doc_num_ar") = arItems.doc_num
                                Else

                                    If interest_code <> "" Or service_code <> "" Then

                                        ' With no register document, an interest-code charge is
                                        ' tagged and scaled by the term. Its DAY case uses 360,
                                        ' not days_divisor.
                                        If idgl4_analysis = interest_code Then 'SET TO OB
                                            dr.Item("idloan_previous") = Loan_ID
                                            dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            If dt.Rows(row)("percentage") Then 'if percentage
                                                Select Case terms_type
                                                    Case "DAY"
                                                        computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 360), 2)
                                                    Case "MONTH"
                                                        computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                    Case "YEAR"
                                                        computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                                End Select
                                            Else 'if amount
                                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                            End If

                                        ElseIf idgl4_analysis = service_code Then

                                            dr.Item("idloan_previous") = Loan_ID
                                            dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            If dt.Rows(row)("percentage") Then 'if percentage
                                                Select Case terms_type
                                                    Case "DAY"
                                                        computed_amount = Math.Round(principal * proceed_decimal, 2)
                                                    Case "MONTH"
                                                        computed_amount = Math.Round(principal * proceed_decimal, 2)
                                                    Case "YEAR"
                                                        computed_amount = Math.Round(principal * proceed_decimal, 2)
                                                End Select
                                            Else 'if amount
                                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                            End If

                                        Else 'if not losses and current int, if percentage
                                            ' Any other charge, on a loan whose codes are set,
                                            ' uses the flat share or the fixed amount.
                                            If dt.Rows(row)("percentage") Then 'if percentage
                                                computed_amount = Math.Round(principal * proceed_decimal, 2)
                                            Else 'if amount
                                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                            End If
                                        End If
                                    Else 'if not restructred and interest
                                        ' On a loan without codes, this branch uses the flat share
                                        ' or the fixed amount whatever the interest_rate flag is.
                                        If dt.Rows(row)("percentage") Then 'if percentage
                                            computed_amount = Math.Round(principal * proceed_decimal, 2)
                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If
                                    End If

                                End If

                                ' These columns are filled after the branch above, so they are set
                                ' the same way whether or not a register document was found.
                                dr.Item("idgl4") = dt.Rows(row)("idgl4")
                                dr.Item("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                dr.Item("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                dr.Item("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                dr.Item("gl4_code") = glcodename.gl4_code
                                dr.Item("gl4_name") = glcodename.gl4_name

                                ' Unlike the debit-account branch, there is no net_proceed split
                                ' here. Both column pairs always receive the amount.
                                If dt.Rows(row)("debit") Then
                                    dr.Item("debit") = computed_amount
                                    dr.Item("credit") = 0
                                    dr.Item("debit2") = computed_amount
                                    dr.Item("credit2") = 0
                                Else
                                    dr.Item("debit") = 0
                                    dr.Item("credit") = computed_amount
                                    dr.Item("debit2") = 0
                                    dr.Item("credit2") = computed_amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(dr)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If

                        Next row

                    End If

                    ' This final save runs even when no charges were found, and only then does it
                    ' write the principal line. MoveLast puts the binding on the newest row.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()

                End With

                ' The totals and the loan are refreshed only after all lines are saved. An
                ' exception skips both.
                RefreshTotals()
                RefreshLoan()

            End If

        Catch ex As Exception
            ' Any error is shown as a message. Lines already written by earlier Update calls are
            ' not undone here.
            MsgBox(ex.Message)
        Finally
            ' Cleanup runs on every path, including the early exits, and returns the cursor to
            ' default.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
