' Builds and maintains the transaction-detail lines of a car loan application. A compute action
' turns the loan's principal and each open charge of its charge type into debit and credit rows. A
' fill routine loads a loan's existing lines into the grid, and a delete action removes the
' selected one. All three share one dataset, binding source and adapter and always address the
' dataset's first table, so FillData_TranDet must have loaded the current loan before compute or
' delete run. Compute and delete share the same gate, and every change is written to the database
' at once through the adapter.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

#Region "COMPUTATION"

    ''' <summary>
    ''' Meant to run once per loan: the principal line and any interest or service charge line are
    ''' tagged with idloan_previous = Loan_ID, and that tag is what the guard below finds on a later
    ''' call. Charge amounts come from the loan_charges rows of the loan's charge type. The formula
    ''' depends on the charge's GL account flags, on whether its idgl4 is the loan product's
    ''' interest or service code, and on terms_type.
    ''' </summary>
    Private Sub ComputeNetProceed()

        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        ' Finally resets the cursor and disposes the query objects on every exit, including the
        ' early Exit Sub returns below; errors are only shown in a message box.
        Try

            '*****************************************************************************
            'CHECK USER RIGHTS
            '*****************************************************************************

            If gbAdminStatus = False Then
                ' Non-admin users without AddRight leave without any message; admins skip the
                ' check.
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' A posted loan's lines are frozen, so nothing is added.
            If Me.CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            '*****************************************************************************
            'NET PROCEED - PER LOAN
            '*****************************************************************************

            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub

                ' DoEvents lets the wait cursor paint before the queries and saves block the UI
                ' thread.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim principal_amount As Double = 0

                ' The principal becomes the first line, on the debit side of both column pairs.
                principal_amount = ComputePrincipalAmount()

                Dim drow As DataRow

                drow = Me.myDataSetTranDet.Tables(0).NewRow()

                drow = Me.myDataSetTranDet.Tables(0).NewRow()
                drow.Item("idloan") = Loan_ID
                ' Setting idloan_previous to the loan's own id marks the loan as computed for the
                ' guard above, and the row does so as soon as it is in the table, even before it
                ' is saved.
                drow.Item("idloan_previous") = Loan_ID
                drow.Item("doc_num_loan") = Me.myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                drow.Item("doc_num_ar") = Nothing
                drow.Item("idgl4") = Me.myDataSetLoan.Tables(0).Rows(0).Item("idgl4")
                drow.Item("idclient") = Me.myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                drow.Item("client_code") = Me.myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                drow.Item("account_name") = Me.myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                drow.Item("gl4_code") = Me.myDataSetLoan.Tables(0).Rows(0).Item("gl4_code")
                drow.Item("gl4_name") = Me.myDataSetLoan.Tables(0).Rows(0).Item("gl4_name")
                ' In the charge loop, debit/credit get an amount only when it counts toward net
                ' proceeds, while debit2/credit2 always carry it; the principal is in both pairs.
                drow.Item("debit") = principal_amount
                drow.Item("debit2") = principal_amount
                drow.Item("credit") = 0
                drow.Item("credit2") = 0
                Me.myDataSetTranDet.Tables(0).Rows.Add(drow)

                Dim info_loan As New GL_INFO
                ' The loan's own GL account supplies interest_code and service_code, the idgl4
                ' values that single out interest and service charges; either may be empty.
                ' info_loan is then reused for each charge's GL account.
                info_loan = GetGLCodeName(Me.myDataSetLoan.Tables(0).Rows(0).Item("idgl4"))

                Dim interest_code As String = info_loan.interest_code
                Dim service_code As String = info_loan.service_code

                Dim idloan_charges_type As String = Me.myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type")

                cmd.Connection = myConn

                ' Only charges not marked closed are read; the LEFT JOIN keeps a charge whose
                ' idgl4 has no gl4 row, leaving gl4_name null.
                cmd.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, " _
                    & "g.gl4_name FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " _
                    & "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt
                    ' With no open charges only the principal line exists, and it is saved after
                    ' the With block.
                    If .Rows.Count > 0 Then

                        Dim i As Integer
                        Dim terms As Decimal = 0
                        Dim loan_amount As Double = Nothing
                        Dim amount As Double
                        Dim debit As Boolean
                        Dim interest_rate As Boolean
                        Dim net_proceed As Boolean
                        Dim idgl4 As String
                        Dim gl4_name As String
                        Dim percent As Decimal

                        ' terms and loan_amount are read once from the loan header and used for
                        ' every charge.
                        terms = Me.myDataSetLoan.Tables(0).Rows(0).Item("terms")
                        loan_amount = Me.myDataSetLoan.Tables(0).Rows(0).Item("loan_amount")

                        For i = 0 To .Rows.Count - 1

                            ' Reset on each pass so nothing from the previous charge leaks into
                            ' this one.
                            amount = 0
                            percent = 0

                            debit = False
                            idgl4 = ""
                            interest_rate = False
                            net_proceed = False
                            gl4_name = ""

                            debit = .Rows(i).Item("debit")
                            idgl4 = .Rows(i).Item("idgl4")
                            gl4_name = .Rows(i).Item("gl4_name") & ""

                            ' The stored percent is a percentage, turned into a fraction rounded
                            ' to four places: 3 becomes 0.03 and 1.23456 becomes 0.0123.
                            percent = System.Math.Round(CDec(.Rows(i).Item("percent")) / 100, 4)

                            ' Default flat amount. Branches that don't recompute it use it as is,
                            ' and it is also kept when terms_type is none of DAY, MONTH or YEAR.
                            ' Example: loan_amount 100000 at 0.03 gives 3000.00.
                            If CBool(.Rows(i).Item("percentage")) = True Then
                                amount = System.Math.Round(loan_amount * percent, 2)
                            Else
                                amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                            End If

                            ' From here on, info_loan describes the charge's GL account, whose
                            ' debit and account flags choose the branch below; interest_code and
                            ' service_code were already copied out.
                            info_loan = GetGLCodeName(idgl4)

                            ' A null flag counts as False.
                            If IsDBNull(.Rows(i).Item("interest_rate")) = False Then
                                interest_rate = .Rows(i).Item("interest_rate")
                            End If

                            If IsDBNull(.Rows(i).Item("net_proceed")) = False Then
                                net_proceed = .Rows(i).Item("net_proceed")
                            End If

                            ' days_divisor is not local, so it is reset for each charge; otherwise
                            ' a divisor from an earlier charge would carry into this one.
                            days_divisor = 0
                            If IsDBNull(.Rows(i).Item("days_divisor")) = False Then
                                days_divisor = .Rows(i).Item("days_divisor")
                            End If

                            ' GL accounts flagged debit build their line here and honor the
                            ' charge's net_proceed flag. Other accounts go to the account-register
                            ' branch below, where every amount lands in both column pairs.
                            If info_loan.debit = True Then

                                Dim drow3 As DataRow

                                drow3 = Me.myDataSetTranDet.Tables(0).NewRow()

                                drow3 = Me.myDataSetTranDet.Tables(0).NewRow()
                                drow3.Item("idloan") = Loan_ID
                                drow3.Item("doc_num_ar") = Nothing
                                drow3.Item("idgl4") = .Rows(i).Item("idgl4")
                                drow3.Item("idclient") = Me.myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                drow3.Item("client_code") = Me.myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                drow3.Item("account_name") = Me.myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                drow3.Item("gl4_code") = info_loan.gl4_code
                                drow3.Item("gl4_name") = info_loan.gl4_name

                                ' Once the product defines an interest or service code, every
                                ' percentage charge here is scaled by the term, but only lines for
                                ' those two codes get the idloan_previous tag.
                                If interest_code <> "" Or service_code <> "" Then

                                    If idgl4 = interest_code Or idgl4 = service_code Then

                                        drow3.Item("idloan_previous") = Loan_ID
                                        drow3.Item("doc_num_loan") = Me.myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        If CBool(.Rows(i).Item("percentage")) = True Then
                                            ' Term scaling: with loan_amount 100000, percent 0.03
                                            ' and a 6 MONTH term, amount is 100000 × 0.03 × 6/12 =
                                            ' 1500.00. DAY uses a 360-day year, so 90 days gives
                                            ' 750.00.
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = System.Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    amount = System.Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    amount = System.Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                        End If

                                    Else

                                        ' Other charges get the same term scaling but stay
                                        ' untagged, so they don't count for the recompute guard.
                                        If CBool(.Rows(i).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    amount = System.Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    amount = System.Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    amount = System.Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                        End If

                                    End If

                                ElseIf interest_rate = True Then

                                    ' Reached only when the product has neither code but the
                                    ' charge itself is flagged as an interest rate. Example with
                                    ' days_divisor 365: 100000 × 0.03 × 90/365 = 739.73, against
                                    ' 750.00 with the 360 fallback.
                                    If CBool(.Rows(i).Item("percentage")) = True Then
                                        Select Case terms_type
                                            Case "DAY"
                                                ' DAY terms here divide by the charge's own
                                                ' days_divisor rather than 360. A null or zero
                                                ' days_divisor falls back to the 360-day year.
                                                amount = System.Math.Round(loan_amount * percent * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                            Case "MONTH"
                                                amount = System.Math.Round(loan_amount * percent * (terms / 12), 2)
                                            Case "YEAR"
                                                amount = System.Math.Round(loan_amount * percent * terms, 2)
                                        End Select
                                    Else
                                        amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                    End If

                                Else
                                    ' No code and no interest flag: a flat amount with no term
                                    ' scaling.
                                    If CBool(.Rows(i).Item("percentage")) = True Then
                                        amount = System.Math.Round(loan_amount * percent, 2)
                                    Else
                                        amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                    End If
                                End If

                                ' The charge's own debit column picks the side. Without
                                ' net_proceed only debit2/credit2 hold the amount and debit/credit
                                ' stay zero, so the line is recorded but kept out of the first
                                ' pair; with net_proceed both pairs carry it.
                                If CBool(.Rows(i).Item("debit")) = True Then

                                    If net_proceed = False Then
                                        drow3.Item("debit") = 0
                                        drow3.Item("credit") = 0
                                        drow3.Item("debit2") = amount
                                        drow3.Item("credit2") = 0
                                    Else
                                        drow3.Item("debit") = amount
                                        drow3.Item("credit") = 0
                                        drow3.Item("debit2") = amount
                                        drow3.Item("credit2") = 0
                                    End If

                                Else

                                    If net_proceed = False Then
                                        drow3.Item("debit") = 0
                                        drow3.Item("credit") = 0
                                        drow3.Item("debit2") = 0
                                        drow3.Item("credit2") = amount
                                    Else
                                        drow3.Item("debit") = 0
                                        drow3.Item("credit") = amount
                                        drow3.Item("debit2") = 0
                                        drow3.Item("credit2") = amount
                                    End If

                                End If

                                ' Each line is saved as soon as it is added, and on the first pass
                                ' this Update also writes the pending principal row. If a later
                                ' charge fails, earlier lines stay saved and the principal row in
                                ' memory stops the guard from rerunning.
                                Me.myDataSetTranDet.Tables(0).Rows.Add(drow3)

                                Me.myBindingSourceTranDet.EndEdit()
                                Me.myAdapterTranDet.Update(Me.myDataSetTranDet.Tables(0))

                            Else

                                ' account_info keeps its default unless the charge's GL account is
                                ' flagged account, so the register branch below applies only when
                                ' Get_AccountRegister returns a doc_num.
                                Dim account_info As New ACCOUNT_REGISTER_ITEMS

                                If info_loan.account = True Then
                                    account_info = Get_AccountRegister(Me.myDataSetLoan.Tables(0).Rows(0).Item("idclient"), .Rows(i).Item("idgl4"))
                                End If

                                Dim drow3 As DataRow

                                drow3 = Me.myDataSetTranDet.Tables(0).NewRow()

                                drow3 = Me.myDataSetTranDet.Tables(0).NewRow()
                                drow3.Item("idloan") = Loan_ID

                                ' A line with a register entry is linked to it and keeps the
                                ' default flat amount, with no term scaling and no idloan_previous
                                ' tag.
                                If account_info.doc_num <> Nothing Then
                                    drow3.Item("idaccount_register") = account_info.idaccount_register
                                    drow3.Item("doc_num_ar") = account_info.doc_num
                                Else

                                    If interest_code <> "" Or service_code <> "" Then

                                        ' Interest code: tagged and term-scaled exactly as in the
                                        ' debit branch.
                                        If idgl4 = interest_code Then

                                            drow3.Item("idloan_previous") = Loan_ID
                                            drow3.Item("doc_num_loan") = Me.myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                            If CBool(.Rows(i).Item("percentage")) = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = System.Math.Round(loan_amount * percent * (terms / 360), 2)
                                                    Case "MONTH"
                                                        amount = System.Math.Round(loan_amount * percent * (terms / 12), 2)
                                                    Case "YEAR"
                                                        amount = System.Math.Round(loan_amount * percent * terms, 2)
                                                End Select
                                            Else
                                                amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                            End If

                                        ElseIf idgl4 = service_code Then

                                            ' Service code: tagged, but every terms_type gives the
                                            ' flat loan_amount × percent, so 100000 at 0.03 is
                                            ' 3000.00 whatever the term.
                                            drow3.Item("idloan_previous") = Loan_ID
                                            drow3.Item("doc_num_loan") = Me.myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                            If CBool(.Rows(i).Item("percentage")) = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        amount = System.Math.Round(loan_amount * percent, 2)
                                                    Case "MONTH"
                                                        amount = System.Math.Round(loan_amount * percent, 2)
                                                    Case "YEAR"
                                                        amount = System.Math.Round(loan_amount * percent, 2)
                                                End Select
                                            Else
                                                amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                            End If

                                        Else

                                            ' Any other charge: untagged and flat.
                                            If CBool(.Rows(i).Item("percentage")) = True Then
                                                amount = System.Math.Round(loan_amount * percent, 2)
                                            Else
                                                amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                            End If

                                        End If

                                    Else

                                        If CBool(.Rows(i).Item("percentage")) = True Then
                                            amount = System.Math.Round(loan_amount * percent, 2)
                                        Else
                                            amount = System.Math.Round(CDbl(.Rows(i).Item("amount")), 2)
                                        End If

                                    End If

                                End If

                                ' Filled after the branch so register, interest, service and other
                                ' lines all share these fields.
                                drow3.Item("idgl4") = .Rows(i).Item("idgl4")
                                drow3.Item("idclient") = Me.myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                drow3.Item("client_code") = Me.myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                drow3.Item("account_name") = Me.myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                drow3.Item("gl4_code") = info_loan.gl4_code
                                drow3.Item("gl4_name") = info_loan.gl4_name

                                ' No net_proceed check here: both column pairs always carry the
                                ' amount.
                                If CBool(.Rows(i).Item("debit")) = True Then
                                    drow3.Item("debit") = amount
                                    drow3.Item("credit") = 0
                                    drow3.Item("debit2") = amount
                                    drow3.Item("credit2") = 0
                                Else
                                    drow3.Item("debit") = 0
                                    drow3.Item("credit") = amount
                                    drow3.Item("debit2") = 0
                                    drow3.Item("credit2") = amount
                                End If

                                Me.myDataSetTranDet.Tables(0).Rows.Add(drow3)

                                Me.myBindingSourceTranDet.EndEdit()
                                Me.myAdapterTranDet.Update(Me.myDataSetTranDet.Tables(0))

                            End If

                        Next

                    End If
                End With


                ' Saves any rows still pending, notably the principal line when no charges
                ' matched, before selecting the last line and refreshing.
                Me.myBindingSourceTranDet.EndEdit()
                Me.myAdapterTranDet.Update(Me.myDataSetTranDet.Tables(0))

                ' Moves the grid to the newest line.
                Me.myBindingSourceTranDet.MoveLast()

                '****************************************************************************
                'REFRESH TOTALS
                '****************************************************************************

                RefreshTotals()

                '****************************************************************************
                'REFRESH LOAN DETAILS
                '****************************************************************************

                RefreshLoan()

            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()

            ' Also runs on the early exits, which never set the wait cursor.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Compute button; the checks inside ComputeNetProceed decide whether anything is added.
    ''' </summary>
    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click

        ComputeNetProceed()

    End Sub

#End Region

#Region "FILL"

    ''' <summary>
    ''' Replaces the whole detail table with the lines of loan id, so compute and delete, which use
    ''' Tables(0), work on this loan. Clearing first matters: otherwise Fill would add to the
    ''' existing table and stale lines would remain.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            Me.myDataSetTranDet.Tables.Clear()

            'FILL ACCOUNT ITEMS
            Me.myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            ' Fill creates the trandet table, which is then the only table and so sits at index 0.
            Me.myAdapterTranDet.Fill(Me.myDataSetTranDet, "trandet")

            Me.myBindingSourceTranDet.DataSource = Me.myDataSetTranDet.Tables(0)
            ' Rebinding is needed because the table object is new after each fill.
            Me.dgvTranDet.DataSource = Me.myBindingSourceTranDet
        Catch er As Exception
            ' Load errors are only shown; the grid keeps whatever binding it had.
            MsgBox(er.Message)
        End Try
    End Sub

#End Region

#Region "DELETE ITEM"

    ''' <summary>
    ''' Deletes the grid's current line after confirmation, under the same rights and posted checks
    ''' as compute.
    ''' </summary>
    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click

        Try

            '*****************************************************************************
            'CHECK USER RIGHTS
            '*****************************************************************************

            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If Me.CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' An empty table has no current line to remove.
            If Me.myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the row deleted and Update sends the delete. If this removes
                ' the last line tagged idloan_previous for the loan, compute will run again.
                Me.myBindingSourceTranDet.RemoveCurrent()
                Me.myBindingSourceTranDet.EndEdit()
                Me.myAdapterTranDet.Update(Me.myDataSetTranDet.Tables(0))

                '****************************************************************************
                'REFRESH TOTALS
                '****************************************************************************

                RefreshTotals()

            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub

#End Region

End Class
