' Builds and saves the transaction-detail lines for a restructured loan, and lets the user delete
' one of those lines. Pressing Compute runs ComputeNetProceed. It adds one principal debit row,
' then adds one row for each open charge of the loan's charge type, and pushes the rows to the
' database through myAdapterTranDet. FillData_TranDet loads the detail table for a loan id and
' binds it to the grid. Compute and delete both index myDataSetTranDet.Tables(0), so that fill
' must happen first. Both are refused for non-admin users without AddRight and for posted loans,
' and both end with RefreshTotals.
Imports PririBex.ModuleStructures
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes one pass over the loan's charge setup. It reads the loan header from row 0 of
    ''' myDataSetLoan and reads charges from the loan_charges table. It writes rows into
    ''' myDataSetTranDet and saves them as it goes. terms_type and days_divisor are not declared in
    ''' this method, so they come from elsewhere in the class.
    ''' </summary>
    Private Sub ComputeNetProceed()
        ' These three objects are disposed in Finally, which also runs when one of the early Exit
        ' Sub guards fires.
        Dim mydatatable As New DataTable
        Dim myadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand
        Try
            ' Admins pass straight through. Any other user needs AddRight.
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            ' Lines of a posted loan are never recomputed.
            If CheckBoxPosted.Checked = True Then Exit Sub

            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                ' DoEvents lets the wait cursor paint before the database work starts. Finally
                ' puts the default cursor back.
                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim principal_amount As Double = 0
                ' The same principal figure goes into both debit and debit2 of the principal row.
                principal_amount = ComputePrincipalAmount()

                Dim myrow As DataRow
                myrow = myDataSetTranDet.Tables(0).NewRow()

                'debit principal RESTRUCTURE
                myrow = myDataSetTranDet.Tables(0).NewRow()
                ' Setting idloan_previous to Loan_ID on this row is what makes the guard above
                ' skip any later run for the same loan.
                myrow("idloan") = Loan_ID
                myrow("idloan_previous") = Loan_ID
                myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                myrow("doc_num_ar") = Nothing
                myrow("idgl4") = myDataSetLoan.Tables(0).Rows(0).Item("idgl4")
                myrow("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                myrow("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                myrow("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                myrow("gl4_code") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_code")
                myrow("gl4_name") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_name")
                myrow("debit") = principal_amount
                myrow("debit2") = principal_amount
                myrow("credit") = 0
                myrow("credit2") = 0

                ' The row is only in memory at this point. It reaches the database with the first
                ' Update inside the loop, or with the Update after the loop if no charges are
                ' found.
                myDataSetTranDet.Tables(0).Rows.Add(myrow)

                Dim gl_info As New ModuleStructures.GL_INFO
                ' These are the GL details of the loan's own account. Its interest_code and
                ' service_code are kept so each charge's idgl4 can be compared against them.
                ' gl_info is reused per charge further down, and that is harmless because the two
                ' codes were already copied out.
                gl_info = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0).Item("idgl4"))
                Dim interest_code As String = gl_info.interest_code, service_code As String = gl_info.service_code
                'END debit principal RESTRUCTURE


                Dim idloan_charges_type As String = CStr(myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type"))
                With mycommand
                    .Connection = myConn
                    ' Only charges with closed = '0' are returned. The LEFT JOIN keeps a charge
                    ' even when its gl4 row is missing, in which case gl4_name is null.
                    .CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name " +
                        "FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " +
                        "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                    ' The charge type is passed as a parameter instead of being joined into the
                    ' SQL text.
                    .Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
                End With

                mydatatable.Clear()
                myadapter.SelectCommand = mycommand
                myadapter.Fill(mydatatable)

                With mydatatable
                    If .Rows.Count > 0 Then

                        'get computation parameters
                        Dim terms As Decimal = 0
                        Dim loan_amount As Double = 0
                        ' A null terms or loan_amount makes CDec or CDbl throw. The Catch then
                        ' shows the message, and rows already saved by earlier Updates stay in the
                        ' database.
                        terms = CDec(myDataSetLoan.Tables(0).Rows(0).Item("terms"))
                        loan_amount = CDbl(myDataSetLoan.Tables(0).Rows(0).Item("loan_amount"))

                        'loop through all loan charge types
                        Dim j As Integer
                        ' Each charge yields exactly one detail row, built in one of two branches
                        ' according to the charge account's debit flag.
                        For j = 0 To .Rows.Count - 1
                            Dim tran_amount As Double = 0
                            Dim percent_value As Decimal = 0
                            Dim debit As Boolean = False
                            Dim idgl_temp As String = "", interest_rate As Boolean = False, net_proceed As Boolean = False
                            Dim gl4_name As String = ""

                            'get charge info
                            debit = CBool(.Rows(j).Item("debit"))
                            idgl_temp = CStr(.Rows(j).Item("idgl4"))
                            ' Appending "" turns a null gl4_name from the LEFT JOIN into an empty
                            ' string.
                            gl4_name = .Rows(j).Item("gl4_name") & ""
                            ' percent is stored as a whole percentage. For example, 2.5 becomes
                            ' 0.025, which on a 100000 loan gives 2500.00 when the percentage flag
                            ' is set.
                            percent_value = Math.Round(CDec(.Rows(j).Item("percent")) / 100, 4)
                            If CBool(.Rows(j).Item("percentage")) = True Then
                                tran_amount = Math.Round(loan_amount * percent_value, 2)
                            Else
                                ' This first amount is only a default. Most branches below
                                ' recompute it, and it survives unchanged when terms_type matches
                                ' none of the Select cases.
                                tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                            End If

                            'compute charge
                            gl_info = GetGLCodeName(idgl_temp)
                            If IsDBNull(.Rows(j).Item("interest_rate")) = False Then interest_rate = CBool(.Rows(j).Item("interest_rate"))
                            If IsDBNull(.Rows(j).Item("net_proceed")) = False Then net_proceed = CBool(.Rows(j).Item("net_proceed"))

                            'init days_divisor 
                            days_divisor = 0
                            ' The reset just above keeps a divisor from an earlier charge from
                            ' carrying into this one.
                            If IsDBNull(.Rows(j).Item("days_divisor")) = False Then days_divisor = CInt(.Rows(j).Item("days_divisor"))

                            'check debit and account
                            If gl_info.debit = True Then

                                'debit
                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                ' In this branch the charge account's GL info has debit set. Row
                                ' placement depends on the charge's own debit flag and on its
                                ' net_proceed flag.
                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow("idloan") = Loan_ID
                                myrow("doc_num_ar") = Nothing

                                'RESTRUCTURE
                                myrow("idgl4") = .Rows(j).Item("idgl4")
                                myrow("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                myrow("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                myrow("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                myrow("gl4_code") = gl_info.gl4_code
                                myrow("gl4_name") = gl_info.gl4_name

                                'RESTRUCTURE
                                If interest_code <> "" Or service_code <> "" Then
                                    ' A charge whose GL id equals the loan account's interest or
                                    ' service code is tagged with idloan_previous and
                                    ' doc_num_loan, so it is grouped with the principal row. A
                                    ' percentage amount is prorated over the term: DAY uses
                                    ' terms/360, MONTH uses terms/12, YEAR uses terms. For
                                    ' example, 100000 at 12% for 6 months gives 100000 × 0.12 ×
                                    ' 0.5 = 6000.00.
                                    If idgl_temp = interest_code Or idgl_temp = service_code Then
                                        myrow("idloan_previous") = Loan_ID
                                        myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 360), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    Else
                                        ' This branch uses the same proration as the matching
                                        ' branch above, but the row carries no idloan_previous or
                                        ' doc_num_loan, so it is not grouped with the principal
                                        ' row.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 360), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    End If
                                Else
                                    ' When the loan account has neither code, only charges flagged
                                    ' interest_rate are prorated. For example, 90 DAY terms with
                                    ' days_divisor 365 on 100000 at 12% gives 12000 × 90 / 365 =
                                    ' 2958.90.
                                    If interest_rate = True Then
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    ' Here the day basis is the charge's own
                                                    ' days_divisor instead of 360. If a charge has none,
                                                    ' the 360-day year is used.
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    Else
                                        ' Charges without the interest_rate flag take a percentage
                                        ' of the loan here when the percentage flag is on; a flat
                                        ' charge keeps its amount.
                                        If CBool(.Rows(j).Item("percentage")) = True Then tran_amount = Math.Round(loan_amount * percent_value, 2)
                                    End If
                                End If
                                'END RESTRUCTURE

                                If CBool(.Rows(j).Item("debit")) = True Then
                                    ' debit2 and credit2 always receive the amount. The plain
                                    ' debit and credit columns receive it only when net_proceed is
                                    ' set, so a 6000.00 charge without that flag shows 0 in debit
                                    ' and 6000.00 in debit2.
                                    If net_proceed = False Then
                                        myrow("debit") = 0
                                        myrow("credit") = 0
                                        myrow("debit2") = tran_amount
                                        myrow("credit2") = 0
                                    Else
                                        myrow("debit") = tran_amount
                                        myrow("credit") = 0
                                        myrow("debit2") = tran_amount
                                        myrow("credit2") = 0
                                    End If
                                Else
                                    ' This is the credit-side mirror of the rule above, decided by
                                    ' the same net_proceed flag.
                                    If net_proceed = False Then
                                        myrow("debit") = 0
                                        myrow("credit") = 0
                                        myrow("debit2") = 0
                                        myrow("credit2") = tran_amount
                                    Else
                                        myrow("debit") = 0
                                        myrow("credit") = tran_amount
                                        myrow("debit2") = 0
                                        myrow("credit2") = tran_amount
                                    End If
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(myrow)
                                myBindingSourceTranDet.EndEdit()
                                ' Every row is saved as soon as it is built. The first save in the
                                ' loop also sends the pending principal row.
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                'credit
                            Else
                                'display account_register only
                                Dim account_register As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                ' The account register is looked up only for accounts flagged as
                                ' accounts. Otherwise the structure stays at its defaults, and its
                                ' doc_num is Nothing.
                                If gl_info.account = True Then account_register = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0).Item("idclient"), .Rows(j).Item("idgl4"))

                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow("idloan") = Loan_ID

                                ' A matching register entry links the row to it. The amount then
                                ' stays at the default computed before this branch, and the
                                ' restructure tagging is skipped.
                                If account_register.doc_num <> Nothing Then
                                    myrow("idaccount_register") = account_register.idaccount_register
                                    myrow("doc_num_ar") = account_register.doc_num

                                ElseIf interest_code <> "" Or service_code <> "" Then
                                    ' In this branch an interest-code charge is tagged and
                                    ' prorated with the fixed 360 and 12 bases, not with
                                    ' days_divisor.
                                    If idgl_temp = interest_code Then
                                        myrow("idloan_previous") = Loan_ID
                                        myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 360), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If

                                    ElseIf idgl_temp = service_code Then
                                        ' A service-code charge is tagged but never prorated,
                                        ' because every terms_type gives loan × percent. For
                                        ' example, 100000 at 2% is 2000.00 whatever the term.
                                        myrow("idloan_previous") = Loan_ID
                                        myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value, 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value, 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If

                                    Else

                                        ' Any other charge gets the same flat or percentage amount
                                        ' as the default computed earlier.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            tran_amount = Math.Round(loan_amount * percent_value, 2)
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If

                                    End If

                                Else

                                    If CBool(.Rows(j).Item("percentage")) = True Then
                                        tran_amount = Math.Round(loan_amount * percent_value, 2)
                                    Else
                                        tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                    End If

                                End If

                                myrow("idgl4") = .Rows(j).Item("idgl4")
                                myrow("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                myrow("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                myrow("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                myrow("gl4_code") = gl_info.gl4_code
                                myrow("gl4_name") = gl_info.gl4_name

                                If CBool(.Rows(j).Item("debit")) = True Then
                                    ' In this branch net_proceed is not consulted, so both column
                                    ' pairs always carry the amount.
                                    myrow("debit") = tran_amount
                                    myrow("credit") = 0
                                    myrow("debit2") = tran_amount
                                    myrow("credit2") = 0
                                Else
                                    myrow("debit") = 0
                                    myrow("credit") = tran_amount
                                    myrow("debit2") = 0
                                    myrow("credit2") = tran_amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(myrow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If

                        Next

                    End If

                End With

                ' This Update is the only save when the charge query returns no rows, and it is
                ' the only save for the principal row in that case.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                ' MoveLast selects the newest row in the grid.
                myBindingSourceTranDet.MoveLast()

                'refresh net proceed and loan tab
                RefreshTotals()
                RefreshLoan()

            End If

        Catch ex As Exception
            ' An error only shows its message. Rows saved before the failure stay in the database,
            ' and rows added but not yet updated stay in the in-memory table.
            MsgBox(ex.Message)
        Finally
            ' Dispose and the cursor reset run on every exit path, including the early Exit Sub
            ' guards inside Try.
            mydatatable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonCompute_Click(sender As Object, e As EventArgs) Handles ButtonCompute.Click
        ' The button calls ComputeNetProceed and has no checks of its own, so the rights,
        ' posted-loan and recompute guards all live in ComputeNetProceed.
        ComputeNetProceed()
    End Sub
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try

            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            ' The grid is rebound to the newly filled table on each load, because the old table
            ' was removed by Tables.Clear.
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the grid's current detail row from the database after the user confirms. It uses the
    ''' same rights and posted-loan guards as the compute routine.
    ''' </summary>
    Private Sub ButtonDeleteItem_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItem.Click
        Try

            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' An empty table exits here, before RemoveCurrent could be called with no current row.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then

                ' RemoveCurrent marks the row as deleted, and the following Update sends the
                ' delete to the database. Only RefreshTotals is called afterwards, not
                ' RefreshLoan.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
            End If

        Catch ex As Exception
            ' As in the other handlers, an error is only shown to the user.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
