' Builds the transaction-detail lines for a loan's release: one debit line for the principal, then
' one line for each open charge of the loan's charge type. Each charge line is sized from the loan
' amount, the terms and the charge's own settings. The loan's GL supplies an interest code and a
' service code, which decide which charge lines are tied back to the loan through idloan_previous
' and doc_num_loan. Every line goes into the shared myDataSetTranDet table and is written through
' myAdapterTranDet after each charge and once more at the end. The totals and the loan view are
' then refreshed. The method expects the loan to be the first row of myDataSetLoan.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs at most once per loan. It does nothing for users without admin or add rights, for
    ''' posted loans, for a Loan_ID of zero or less, or when the table already holds a line whose
    ''' idloan_previous equals Loan_ID. Any exception is shown in a message box instead of being
    ''' raised.
    ''' </summary>
    Private Sub ComputeNetProceed()
        Dim sIDLoanChargesType As String


        ' Holds the charge rows returned by the query below; it is disposed in Finally together
        ' with the adapter and the command.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            'If Only Loan Appraisal Rights then Return
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' If Loan is Already Posted then cannot add record
            If CheckBoxPosted.Checked = True Then Exit Sub

            Dim GLInfo As GL_INFO
            Dim IDGLInterest As String
            Dim IDGLService As String

            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' Lets the wait cursor appear before the query and the saves block the UI thread.
                Application.DoEvents()

                Dim dPrincipalAmount As Double = 0
                ' The result goes unchanged into debit and debit2 of the principal line. This line
                ' is only added to the table here and reaches the database with the first Update
                ' call below.
                dPrincipalAmount = ComputePrincipalAmount()

                Dim drLoan As DataRow = Nothing
                drLoan = myDataSetTranDet.Tables(0).NewRow

                'INSERT Principal Amount of Loan into Debit side of record
                drLoan = myDataSetTranDet.Tables(0).NewRow
                With drLoan
                    .Item("idloan") = Loan_ID
                    ' Setting idloan_previous to Loan_ID marks this line as part of the loan's
                    ' computation, which is what the guard above looks for.
                    .Item("idloan_previous") = Loan_ID
                    .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                    .Item("doc_num_ar") = Nothing
                    .Item("idgl4") = myDataSetLoan.Tables(0).Rows(0).Item("idgl4")
                    .Item("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                    .Item("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                    .Item("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                    .Item("gl4_code") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_code")
                    .Item("gl4_name") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_name")

                    ' debit2 and credit2 receive every line's amount, while debit and credit
                    ' receive only the amounts that count toward net proceeds, as the charge
                    ' branches below show.
                    .Item("debit") = dPrincipalAmount
                    .Item("debit2") = dPrincipalAmount
                    .Item("credit") = 0
                    .Item("credit2") = 0

                    myDataSetTranDet.Tables(0).Rows.Add(drLoan)
                End With


                GLInfo = New GL_INFO
                ' The interest and service codes come from the loan's own GL and are kept in
                ' locals because GLInfo is overwritten for every charge inside the loop.
                GLInfo = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0).Item("idgl4"))
                IDGLInterest = GLInfo.interest_code
                IDGLService = GLInfo.service_code


                sIDLoanChargesType = myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type")

                With cmd
                    .Connection = myConn
                    ' Reads only charges of the loan's charge type whose closed flag is '0'; the
                    ' type id is passed as a parameter, not joined into the text.
                    .CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                    .Parameters.AddWithValue("@idloan_charges_type", sIDLoanChargesType)
                    dt.Clear()
                    da.SelectCommand = cmd
                    da.Fill(dt)
                End With

                With dt
                    ' With no open charges, the table gets only the principal line, which the
                    ' final Update below saves.
                    If .Rows.Count > 0 Then
                        Dim dTerms As Decimal = 0
                        Dim dLoanAmount1 As Double = 0
                        ' Terms and loan amount are read once for all charges. dTerms is Decimal,
                        ' so divisions such as dTerms / 12 are done in Decimal and only then
                        ' converted to Double.
                        dTerms = myDataSetLoan.Tables(0).Rows(0).Item("terms")
                        dLoanAmount1 = myDataSetLoan.Tables(0).Rows(0).Item("loan_amount")
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            Dim dAmount As Double = 0
                            Dim dPercent As Decimal = 0
                            Dim bDebit As Boolean = False
                            Dim sIDGL4 As String = ""
                            Dim blnInterest As Boolean = False
                            Dim blnNetProceed As Boolean = False
                            Dim gl4_name As String = ""

                            bDebit = .Rows(i).Item("debit")
                            sIDGL4 = .Rows(i).Item("idgl4")
                            ' The LEFT JOIN gives DBNull when a charge's idgl4 has no gl4 row; it is
                            ' read as an empty name.
                            gl4_name = .Rows(i).Item("gl4_name") & ""
                            ' percent is stored as a whole-number percentage: 1.5 becomes 0.015.
                            ' Rounding to four places turns 1.23456 into 0.0123.
                            dPercent = Math.Round(CDec(.Rows(i).Item("percent")) / 100, 4)

                            If CBool(.Rows(i).Item("percentage")) Then
                                ' This gives the base amount, for example 10000 x 0.015 = 150.00.
                                ' Later branches may replace it, but when terms_type matches none
                                ' of their Select cases, this base value is the one kept.
                                dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                            Else
                                dAmount = Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                            End If
                            ' From here on, GLInfo describes the charge's GL. Its debit and
                            ' account flags choose the branch, and its code and name fill the
                            ' line.
                            GLInfo = GetGLCodeName(sIDGL4)

                            If IsDBNull(.Rows(i).Item("interest_rate")) = False Then
                                blnInterest = .Rows(i).Item("interest_rate")
                            End If

                            If IsDBNull(.Rows(i).Item("net_proceed")) = False Then
                                blnNetProceed = .Rows(i).Item("net_proceed")
                            End If

                            ' days_divisor is a form-level field. It is reset for each charge so
                            ' that one charge's divisor cannot carry over to the next. Only the
                            ' DAY case of the interest_rate path below reads it.
                            days_divisor = 0
                            If IsDBNull(.Rows(i).Item("days_divisor")) = False Then
                                days_divisor = .Rows(i).Item("days_divisor")
                            End If

                            ' The GL's debit flag chooses between two paths. This branch can keep
                            ' a charge out of net proceeds; the else branch, which handles account
                            ' registers, always fills both column pairs.
                            If CBool(GLInfo.debit) Then
                                Dim dr As DataRow = Nothing
                                dr = myDataSetTranDet.Tables(0).NewRow

                                'INSERT Service/Notarial/Misc Charges in Debit Side of Register if not existing and not Automatic Charge
                                dr = myDataSetTranDet.Tables(0).NewRow
                                With dr
                                    .Item("idloan") = Loan_ID
                                    .Item("doc_num_ar") = Nothing
                                    .Item("idgl4") = dt.Rows(i).Item("idgl4")
                                    .Item("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                    .Item("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                    .Item("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                    .Item("gl4_code") = GLInfo.gl4_code
                                    .Item("gl4_name") = GLInfo.gl4_name

                                    'Add Prev Loan ID if GL = Loan
                                    If IDGLInterest <> "" Or IDGLService <> "" Then
                                        ' A charge booked to the loan's interest or service GL is
                                        ' linked to the loan through idloan_previous and
                                        ' doc_num_loan; other charges on this path get neither
                                        ' field.
                                        If sIDGL4 = IDGLInterest Or sIDGL4 = IDGLService Then
                                            .Item("idloan_previous") = Loan_ID
                                            .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                            'Compute Terms Fee Factored during Release
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        ' DAY terms use a fixed 360-day year here, not
                                                        ' days_divisor.
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 360, Double), 2)
                                                    Case "MONTH"
                                                        ' Example: 10000 x 0.015 x (6 / 12) = 75.00 for a
                                                        ' six-month term.
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                    Case "YEAR"
                                                        ' Example: 10000 x 0.015 x 2 = 300.00 for a two-year
                                                        ' term.
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                End Select
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        Else
                                            ' Charges on other GLs still get the same
                                            ' term-factored amount, but no link to the loan.
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 360, Double), 2)
                                                    Case "MONTH"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                    Case "YEAR"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                End Select
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    Else
                                        ' When the loan's GL has neither an interest code nor a
                                        ' service code, term factoring depends only on the
                                        ' charge's interest_rate flag.
                                        If blnInterest = True Then
                                            'Compute Terms Fee Factored during Release
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        ' A zero or missing days_divisor uses the 360-day
                                                        ' year. Example: 10000 x 0.015 x (90/360) = 37.50.
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / If(days_divisor > 0, days_divisor, 360), Double), 2)
                                                    Case "MONTH"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                    Case "YEAR"
                                                        dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                End Select
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        Else
                                            ' With interest_rate off, this path uses percent of
                                            ' the loan amount or the flat amount, without term factoring.
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    End If

                                    ' The charge's own debit flag picks the side. With net_proceed
                                    ' off, only debit2 or credit2 gets the amount, so the charge
                                    ' shows in the second pair but not in the first. Example: a
                                    ' 150.00 debit charge with net_proceed off gives debit 0 and
                                    ' debit2 150.00.
                                    If CBool(dt.Rows(i).Item("debit")) Then
                                        If blnNetProceed = False Then
                                            .Item("debit") = 0
                                            .Item("credit") = 0
                                            .Item("debit2") = dAmount
                                            .Item("credit2") = 0
                                        Else
                                            .Item("debit") = dAmount
                                            .Item("credit") = 0

                                            .Item("debit2") = dAmount
                                            .Item("credit2") = 0
                                        End If
                                    Else
                                        ' The credit side mirrors the debit side: credit2 always
                                        ' gets the amount, and credit gets it only when
                                        ' net_proceed is on.
                                        If blnNetProceed = False Then
                                            .Item("debit") = 0
                                            .Item("credit") = 0
                                            .Item("debit2") = 0
                                            .Item("credit2") = dAmount
                                        Else
                                            .Item("debit") = 0
                                            .Item("credit") = dAmount
                                            .Item("debit2") = 0
                                            .Item("credit2") = dAmount
                                        End If
                                    End If

                                    myDataSetTranDet.Tables(0).Rows.Add(dr)
                                    myBindingSourceTranDet.EndEdit()
                                    ' Update covers the whole table, so it also writes the
                                    ' principal line and any other pending rows. Each charge line
                                    ' is therefore saved as soon as it is built.
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With
                            Else
                                ' A fresh item is created for each charge, so one charge's
                                ' register lookup cannot leak into the next.
                                Dim sAccountRegister As New ACCOUNT_REGISTER_ITEMS

                                ' Only GLs flagged as account are looked up, by the loan's client
                                ' and the charge's GL; otherwise the new item is tested as it is.
                                If CBool(GLInfo.account) Then
                                    'Get Idaccount_register in account_register if existing
                                    sAccountRegister = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0).Item("idclient"), dt.Rows(i).Item("idgl4"))
                                End If


                                Dim dr1 As DataRow = Nothing
                                dr1 = myDataSetTranDet.Tables(0).NewRow
                                dr1 = myDataSetTranDet.Tables(0).NewRow
                                With dr1
                                    .Item("idloan") = Loan_ID
                                    ' When a register entry is found, the line is linked to it.
                                    ' The amount then stays at the base amount (percent of loan or
                                    ' flat amount), with no term factoring and no idloan_previous.
                                    If sAccountRegister.doc_num <> Nothing Then
                                        .Item("idaccount_register") = sAccountRegister.idaccount_register
                                        .Item("doc_num_ar") = sAccountRegister.doc_num
                                    Else
                                        If IDGLInterest <> "" Or IDGLService <> "" Then
                                            ' A charge on the interest GL is linked to the loan
                                            ' and term-factored, with DAY again using a fixed 360
                                            ' days.
                                            If sIDGL4 = IDGLInterest Then
                                                .Item("idloan_previous") = Loan_ID
                                                .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                                If CBool(dt.Rows(i).Item("percentage")) Then
                                                    Select Case terms_type
                                                        Case "DAY"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 360, Double), 2)
                                                        Case "MONTH"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms / 12, Double), 2)
                                                        Case "YEAR"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double) * CType(dTerms, Double), 2)
                                                    End Select
                                                Else
                                                    dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)

                                                End If
                                            ElseIf sIDGL4 = IDGLService Then
                                                .Item("idloan_previous") = Loan_ID
                                                .Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                                If CBool(dt.Rows(i).Item("percentage")) Then
                                                    Select Case terms_type
                                                        Case "DAY"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                        Case "MONTH"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                        Case "YEAR"
                                                            dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                    End Select
                                                Else
                                                    dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                                End If
                                            Else
                                                ' A charge on any other GL gets the plain percent of
                                                ' the loan amount or its flat amount.
                                                If CBool(dt.Rows(i).Item("percentage")) Then
                                                    dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                                Else
                                                    dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                                End If
                                            End If
                                        Else
                                            If CBool(dt.Rows(i).Item("percentage")) Then
                                                dAmount = Math.Round(dLoanAmount1 * CType(dPercent, Double), 2)
                                            Else
                                                dAmount = Math.Round(CDbl(dt.Rows(i).Item("amount")), 2)
                                            End If
                                        End If
                                    End If

                                    'INSERT Record with Idaccount_register
                                    .Item("idgl4") = dt.Rows(i).Item("idgl4")
                                    .Item("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                    .Item("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                    .Item("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                    .Item("gl4_code") = GLInfo.gl4_code
                                    .Item("gl4_name") = GLInfo.gl4_name

                                    ' This branch ignores net_proceed: the amount always goes into
                                    ' both the debit and debit2 pair, or both the credit and
                                    ' credit2 pair.
                                    If CBool(dt.Rows(i).Item("debit")) Then
                                        .Item("debit") = dAmount
                                        .Item("credit") = 0

                                        .Item("debit2") = dAmount
                                        .Item("credit2") = 0
                                    Else
                                        .Item("debit") = 0
                                        .Item("credit") = dAmount

                                        .Item("debit2") = 0
                                        .Item("credit2") = dAmount
                                    End If

                                    myDataSetTranDet.Tables(0).Rows.Add(dr1)
                                    myBindingSourceTranDet.EndEdit()
                                    ' As in the other branch, the whole table is saved as soon as
                                    ' this line is added.
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                                End With
                            End If
                        Next
                    End If
                End With

                myBindingSourceTranDet.EndEdit()
                ' This final save is the one that writes the principal line when no charge line
                ' was added.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                ' Leaves the binding on the last line added.
                myBindingSourceTranDet.MoveLast()

                ' These refreshes run only after every line has been saved, so they see the
                ' complete set.
                RefreshTotals()
                RefreshLoan()

            End If

        Catch myException As Exception
            ' Rows already written by earlier Update calls stay in the database, and the principal
            ' line stays in the table, so a later call for this loan exits at the guard.
            MsgBox(myException.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            ' Finally also runs on the early Exit Sub paths inside Try, so the objects are
            ' disposed and the cursor is reset on every exit.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
