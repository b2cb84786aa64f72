' Builds a loan's transaction-detail lines from its principal and from the charges set up for its
' charge type, saves them through the form's trandet adapter, and lets the user load and delete
' those lines. FillData_TranDet loads one loan's lines into myDataSetTranDet and binds them to the
' grid. ComputeNetProceed, run from the Compute button, and the delete button then work on that
' same Tables(0) and push each change back with myAdapterTranDet.Update. Both editing paths are
' refused unless the user is an administrator or has the add right, and the loan is not posted.
' ComputeNetProceed reads the loan header from row 0 of myDataSetLoan and the form fields
' terms_type and days_divisor, and afterwards refreshes the totals and the loan.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the principal line and one line per open charge of the loan's charge type to the
    ''' trandet table, saving as it goes. Amounts are rounded to two places, and the stored percent
    ''' is a whole number that is divided by 100. Because each charge line is saved as soon as it is
    ''' built, an exception part way through leaves the earlier lines in the database; the error is
    ''' only shown in a message box.
    ''' </summary>
    Private Sub ComputeNetProceed()
        Dim dt As DataTable = New DataTable()
        Dim da As MySqlDataAdapter = New MySqlDataAdapter()
        Dim cmd As MySqlCommand = New MySqlCommand()

        Try
            ' Exits unless the user is an administrator or holds the add right; a posted loan is
            ' never recomputed, and a loan id of 0 or less does nothing.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' The run-once check below finds the principal line and the tagged interest/service
            ' lines, which all carry idloan_previous = Loan_ID, so the computation can run again
            ' only after every such line has been deleted.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                ' DoEvents lets the wait cursor show before the database work blocks the UI
                ' thread; Finally restores the default cursor on every path.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                '---computation of NET PROCEED stored in LOAN CHARGES ---

                'PRINCIPAL to DEBIT
                Dim principal_amt As Double = 0.0
                principal_amt = ComputePrincipalAmount()

                Dim row_tmp As DataRow
                row_tmp = myDataSetTranDet.Tables(0).NewRow

                row_tmp = myDataSetTranDet.Tables(0).NewRow
                row_tmp("idloan") = Loan_ID
                ' Tagging the principal line with idloan_previous is what the run-once check finds
                ' on a later call; the principal is debited in both debit and debit2.
                row_tmp("idloan_previous") = Loan_ID
                row_tmp("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                row_tmp("doc_num_ar") = Nothing
                row_tmp("idgl4") = myDataSetLoan.Tables(0).Rows(0).Item("idgl4")
                row_tmp("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                row_tmp("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                row_tmp("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                row_tmp("gl4_code") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_code")
                row_tmp("gl4_name") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_name")

                row_tmp("debit") = principal_amt
                row_tmp("debit2") = principal_amt
                row_tmp("credit") = 0
                row_tmp("credit2") = 0
                ' The principal row is only added to the table here; it reaches the database with
                ' the first per-charge Update or, when no charge rows are found, with the final
                ' Update after the loop.
                myDataSetTranDet.Tables(0).Rows.Add(row_tmp)

                Dim struct_gl As ModuleStructures.GL_INFO = New ModuleStructures.GL_INFO
                ' The interest_code and service_code of the loan's own account decide which charge
                ' accounts count as the interest and the service (pcsc) components below.
                struct_gl = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0).Item("idgl4"))

                Dim gl_interest As String = struct_gl.interest_code
                Dim gl_pcsc As String = struct_gl.service_code

                Dim idloan_charges_type As String
                idloan_charges_type = myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type")

                cmd.Connection = myConn
                ' Only charges not closed (closed='0') for the loan's charge type are read;
                ' gl4_name comes from a left join, so a charge whose account is absent from gl4
                ' still appears, with a null name.
                cmd.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt
                    If .Rows.Count > 0 Then
                        Dim loan_terms As Decimal = 0
                        Dim amount_original As Double = 0.0
                        loan_terms = myDataSetLoan.Tables(0).Rows(0).Item("terms")
                        amount_original = myDataSetLoan.Tables(0).Rows(0).Item("loan_amount")

                        Dim i As Integer
                        Dim amount As Double
                        Dim percent As Decimal
                        Dim debit As Boolean
                        Dim idgl4_v As String
                        Dim interest_rate As Boolean
                        Dim net_proceed As Boolean
                        Dim gl4_name As String

                        For i = 0 To .Rows.Count - 1
                            amount = 0.0
                            percent = 0
                            debit = False
                            idgl4_v = ""
                            interest_rate = False
                            net_proceed = False
                            gl4_name = ""

                            debit = .Rows(i)("debit")
                            idgl4_v = .Rows(i)("idgl4")
                            If Not IsDBNull(.Rows(i)("gl4_name")) Then gl4_name = .Rows(i)("gl4_name")

                            ' Turns the stored whole-number rate into a fraction rounded to four
                            ' places, e.g. 12 becomes 0.12 and 1.5 becomes 0.015.
                            percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)

                            ' This first amount is the fallback: loan amount times percent for a
                            ' percentage charge (100000 × 0.12 = 12000), otherwise the stored
                            ' amount. The branches below may replace it; if terms_type is none of
                            ' DAY, MONTH or YEAR, a prorating branch leaves it unchanged.
                            If .Rows(i)("percentage") Then
                                amount = Math.Round(amount_original * percent, 2)
                            Else
                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                            End If

                            ' struct_gl is reused: from here on it describes the charge's own
                            ' account, and its debit flag picks between the receivable path and
                            ' the cash/cheque register path.
                            struct_gl = GetGLCodeName(idgl4_v)

                            If Not IsDBNull(.Rows(i)("interest_rate")) Then interest_rate = .Rows(i)("interest_rate")
                            If Not IsDBNull(.Rows(i)("net_proceed")) Then net_proceed = .Rows(i)("net_proceed")

                            ' days_divisor is a form-level field reset for each charge, so a null
                            ' value becomes 0 and the DAY case of the interest_rate branch then
                            ' falls back to 360.
                            days_divisor = 0
                            If Not IsDBNull(.Rows(i)("days_divisor")) Then
                                days_divisor = .Rows(i)("days_divisor")
                            End If

                            If struct_gl.debit Then
                                'AR 
                                row_tmp = myDataSetTranDet.Tables(0).NewRow
                                row_tmp = myDataSetTranDet.Tables(0).NewRow
                                row_tmp("idloan") = Loan_ID
                                row_tmp("doc_num_ar") = Nothing
                                row_tmp("idgl4") = .Rows(i)("idgl4")
                                row_tmp("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                row_tmp("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                row_tmp("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                row_tmp("gl4_code") = struct_gl.gl4_code
                                row_tmp("gl4_name") = struct_gl.gl4_name

                                ' When the loan account has an interest or service code, every
                                ' percentage charge on this path is prorated by the loan term, but
                                ' only a charge whose account matches one of the codes is tagged
                                ' with idloan_previous and the loan's document number. E.g. 100000
                                ' at 12% for 6 MONTH terms is 100000 × 0.12 × 6/12 = 6000; for 90
                                ' DAY terms it is 100000 × 0.12 × 90/360 = 3000.
                                If gl_interest <> "" Or gl_pcsc <> "" Then
                                    If idgl4_v = gl_interest Or idgl4_v = gl_pcsc Then ' interest component
                                        row_tmp("idloan_previous") = Loan_ID
                                        row_tmp("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                                        If .Rows(i)("percentage") Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(amount_original * percent * (loan_terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(amount_original * percent * (loan_terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(amount_original * percent * loan_terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    Else
                                        If .Rows(i)("percentage") Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = Math.Round(amount_original * percent * (loan_terms / 360), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(amount_original * percent * (loan_terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(amount_original * percent * loan_terms, 2)
                                            End Select
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If

                                Else
                                    ' With neither code set, only charges flagged interest_rate
                                    ' are prorated; with days_divisor 365, 90 days at 12% on
                                    ' 100000 gives 12000 × 90/365 = 2958.90.
                                    If interest_rate = True Then
                                        If .Rows(i)("percentage") Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    ' This path divides day terms by the charge's own
                                                    ' days_divisor rather than by 360; without one,
                                                    ' the 360-day year is used.
                                                    amount = Math.Round(amount_original * percent * (loan_terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    amount = Math.Round(amount_original * percent * (loan_terms / 12), 2)
                                                Case "YEAR"
                                                    amount = Math.Round(amount_original * percent * loan_terms, 2)
                                            End Select

                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    Else
                                        ' A percentage charge is the loan amount times the
                                        ' percent; a fixed-amount charge keeps its stored amount.
                                        If .Rows(i)("percentage") Then amount = Math.Round(amount_original * percent, 2)
                                    End If
                                End If

                                ' The charge's debit flag picks the side, and net_proceed decides
                                ' whether the first column pair is filled: when it is false the
                                ' amount goes only into debit2 or credit2 and debit/credit stay 0.
                                If .Rows(i)("debit") Then
                                    If net_proceed = False Then
                                        row_tmp("debit") = 0
                                        row_tmp("credit") = 0
                                        row_tmp("debit2") = amount
                                        row_tmp("credit2") = 0
                                    Else
                                        row_tmp("debit") = amount
                                        row_tmp("credit") = 0
                                        row_tmp("debit2") = amount
                                        row_tmp("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        row_tmp("debit") = 0
                                        row_tmp("credit") = 0
                                        row_tmp("debit2") = 0
                                        row_tmp("credit2") = amount
                                    Else
                                        row_tmp("debit") = 0
                                        row_tmp("credit") = amount
                                        row_tmp("debit2") = 0
                                        row_tmp("credit2") = amount
                                    End If

                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(row_tmp)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Else
                                'Cash/Cheque - register 

                                Dim account_register As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                ' Only an account flagged as such is looked up in the client's
                                ' account register; otherwise account_register keeps its defaults
                                ' and the line is handled as a new register item.
                                If struct_gl.account Then account_register = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0).Item("idclient"), .Rows(i)("idgl4"))

                                row_tmp = myDataSetTranDet.Tables(0).NewRow
                                row_tmp = myDataSetTranDet.Tables(0).NewRow
                                row_tmp("idloan") = Loan_ID

                                ' An existing register item links the line to its id and document
                                ' number, and the amount stays at the fallback computed above.
                                If account_register.doc_num <> Nothing Then
                                    row_tmp("idaccount_register") = account_register.idaccount_register
                                    row_tmp("doc_num_ar") = account_register.doc_num
                                End If
                                If account_register.doc_num = Nothing Then ' new register item

                                    ' For a new register item only the interest account is
                                    ' prorated by the term; the service (pcsc) account takes loan
                                    ' amount × percent whatever terms_type is. Both are tagged
                                    ' with idloan_previous, while other accounts get the plain
                                    ' percentage or stored amount.
                                    If gl_interest <> "" Or gl_pcsc <> "" Then
                                        If idgl4_v = gl_interest Then ' interest component
                                            row_tmp("idloan_previous") = Loan_ID
                                            row_tmp("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                                            If .Rows(i)("percentage") Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = Math.Round(amount_original * percent * (loan_terms / 360), 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(amount_original * percent * (loan_terms / 12), 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(amount_original * percent * loan_terms, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If
                                        ElseIf idgl4_v = gl_pcsc Then ' pcsc component
                                            row_tmp("idloan_previous") = Loan_ID
                                            row_tmp("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                                            If .Rows(i)("percentage") Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = Math.Round(amount_original * percent, 2)
                                                    Case "MONTH"
                                                        amount = Math.Round(amount_original * percent, 2)
                                                    Case "YEAR"
                                                        amount = Math.Round(amount_original * percent, 2)
                                                End Select
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If

                                        Else
                                            If .Rows(i)("percentage") Then
                                                amount = Math.Round(amount_original * percent, 2)
                                            Else
                                                amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If
                                        End If

                                    Else
                                        If .Rows(i)("percentage") Then
                                            amount = Math.Round(amount_original * percent, 2)
                                        Else
                                            amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If

                                    End If

                                End If

                                    ' Unlike the receivable path, a register line always fills
                                    ' both column pairs, whatever net_proceed says.
                                    row_tmp("idgl4") = .Rows(i)("idgl4")
                                    row_tmp("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                    row_tmp("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                    row_tmp("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                    row_tmp("gl4_code") = struct_gl.gl4_code
                                    row_tmp("gl4_name") = struct_gl.gl4_name
                                    If .Rows(i)("debit") Then
                                        row_tmp("debit") = amount
                                        row_tmp("credit") = 0
                                        row_tmp("debit2") = amount
                                        row_tmp("credit2") = 0
                                    Else
                                        row_tmp("debit") = 0
                                        row_tmp("credit") = amount
                                        row_tmp("debit2") = 0
                                        row_tmp("credit2") = amount

                                    End If

                                    myDataSetTranDet.Tables(0).Rows.Add(row_tmp)
                                    myBindingSourceTranDet.EndEdit()
                                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If

                        Next
                    End If

                    'UPDATE

                    myBindingSourceTranDet.EndEdit()
                    ' This final save also stores the principal line when no charge rows were
                    ' found; MoveLast puts the grid on the newest line.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()
                End With

                ' These refreshes run only after a computation has taken place, since every early
                ' exit leaves the method before reaching them.
                RefreshTotals()
                RefreshLoan()

            End If


        Catch ex As Exception
            ' The failure is only reported; Finally still disposes the query objects and restores
            ' the cursor.
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' ButtonCompute is the only caller of ComputeNetProceed shown here, so the rights, posted and
    ''' run-once checks all live inside that method.
    ''' </summary>
    Private Sub ButtonCompute_Click(sender As Object, e As EventArgs) Handles ButtonCompute.Click
        ComputeNetProceed()
    End Sub

    Private Sub FillData_TranDet(id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            ' The binding source is reassigned after Fill because the table it pointed to before
            ' was removed from the data set.
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the grid's current line under the same rights and posted checks as the computation,
    ''' after a confirmation whose default button is No.
    ''' </summary>
    Private Sub ButtonDeleteItem_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItem.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the bound row deleted, and Update then sends the delete to
                ' the database before the totals are refreshed.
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
