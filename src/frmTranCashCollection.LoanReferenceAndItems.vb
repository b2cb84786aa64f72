' Handles the voucher lines and check rows of the cash collection form: adding a check, adding a
' blank line, and filling a line with a loan (plus its interest and service fee lines) or with a
' GL account. All four methods work on the grid dgvTranDet, which is bound through
' myBindingSourceTranDet to myDataSetTranDet and saved by myAdapterTranDet, so the binding
' position is the line being edited. Every method stops when the user lacks admin or add rights,
' when no voucher is open (IDTran = 0) or when the voucher is posted. The usual order is
' AddTrandetItem to make a blank line, then UpdateLoanReference or UpdateGL to fill it; after each
' save, GetLastID supplies the new detail id, which TrandetLoanAdd links to the loan.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashCollection

    ' (as in frmTranCashCollection3)
    Private Sub AddCheckItem()

        ' Any exception, including a non-numeric total credit, ends in the message box below, and
        ' no row is added.
        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A new check is refused while the last check row has no bank branch, so at most one
            ' unfinished check exists at a time.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_branch")) Then
                    Exit Sub
                End If
            End If

            ' Moves the binding to the first voucher line; the client test and the client copied
            ' into the check below are read from the grid's current row.
            myBindingSourceTranDet.Position() = 0

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' CType raises an error on text that is not a number, which the Catch reports.
            Dim total_credit As Double = CType(TextBoxTotalCredit.Text, Double)
            If total_credit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                ' The check starts as a placeholder: number "NONE", today's server date, amount 0,
                ' and the company name cut to 30 characters as payee; the user fills in the real
                ' values in the grid.
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                ' Puts the cursor on check_number of the new row so that typing starts there.
                dgvCheck.CurrentCell = dgvCheck.Item("check_number", dgvCheck.CurrentRow.Index)
                dgvCheck.Focus()
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    ''' <summary>
    ''' Fills the current blank voucher line from the loan chosen in fSelectLoanPostedRelease, then
    ''' adds an interest line and a service fee line for the same loan. Each line is saved at once
    ''' so that its detail id can be linked to the loan.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Dim MyTable As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Only a blank line can take a loan: one with no check, no receivable reference, no
            ' loan reference and no GL account yet.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Lets pending window messages run after the dialog closes, before the picker's
                ' values are read.
                Application.DoEvents()

                ' Index of the grid's last row, taken before any save; it is compared with the
                ' binding position below to decide where the new detail id is written back.
                Dim LastRow As Integer = dgvTranDet.Rows.Count - 1

                Dim Add_on As Boolean = False
                Add_on = fSelectLoanPostedRelease.Add_on_return
                Dim Service_Add_on As Boolean = False
                Service_Add_on = fSelectLoanPostedRelease.Service_Add_on_return

                Dim diminishing_return As Boolean = False
                diminishing_return = fSelectLoanPostedRelease.diminishing_return
                Dim Debit_date As Date
                Dim Interest_rate As Decimal = 0
                Interest_rate = fSelectLoanPostedRelease.Interest_rate_return
                Dim Principal As Double = 0
                Principal = fSelectLoanPostedRelease.Amort_return

                Dim Balance As Double = 0
                Dim Accrued_interest As Double = 0
                Dim Deduction_Difference_Co_Maker As Double = 0

                Dim idgl4 As String = ""
                Dim idloan As String = ""

                ' For a diminishing loan, the interest is one month on the principal balance at
                ' the document date, and the rest of the amortization is principal. Example:
                ' balance 10,000 at 12% gives 10,000 × 0.01 = 100.00 interest, and an amortization
                ' of 500 leaves 400.00 as the principal credit.
                If diminishing_return = True Then
                    Debit_date = DateTimePickerDocDate.Value
                    idgl4 = fSelectLoanPostedRelease.Idgl4_return
                    idloan = fSelectLoanPostedRelease.Idloan_return
                    Balance = Get_ClientLoanBalance_Principal(idloan, idgl4, Debit_date)
                    Accrued_interest = System.Math.Round(Balance * (Interest_rate / 100 / 12), 2)
                    Deduction_Difference_Co_Maker = System.Math.Round(Principal - Accrued_interest, 2)
                End If

                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                    ' Comparing a String with Nothing also matches an empty string, so a missing
                    ' or empty loan id leaves the line unchanged.
                    If fSelectLoanPostedRelease.Idloan_return <> Nothing Then
                        Client_INFO.idclient = fSelectLoanPostedRelease.Idclient_return
                        Client_INFO.client_code = fSelectLoanPostedRelease.client_code_return
                        Client_INFO.client_name = fSelectLoanPostedRelease.client_name_return
                    Else
                        Exit Sub
                    End If


                    .Item("idtran") = IDTran
                    .Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                    .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                    .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    .Item("account_name") = fSelectLoanPostedRelease.client_name_return

                    .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                    .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                    .Item("debit") = 0

                    If diminishing_return = True Then
                        .Item("credit") = Deduction_Difference_Co_Maker
                    Else
                        .Item("credit") = fSelectLoanPostedRelease.Principal_return
                    End If


                    ' Saving first makes the database assign the detail id; GetLastID then reads
                    ' it, and TrandetLoanAdd links that detail to the loan.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    Dim lastid As String = GetLastID()
                    If lastid <> 0 Then
                        TrandetLoanAdd(lastid, fSelectLoanPostedRelease.Idloan_return)
                    End If


                    ' The id is written into the row only when the edited line is the grid's last
                    ' row, and that row is saved a second time.
                    If LastRow = myBindingSourceTranDet.Position Then
                        .Item("idtrandet") = lastid
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With

                Dim idgl4_st As String = ""

                idgl4_st = fSelectLoanPostedRelease.Idgl4_return
                Dim val As LOAN_PAYMENTS_ITEMS
                ' Reads the interest and service fee accounts set on the loan's GL account, each
                ' in a normal and a diminishing variant; an empty code means no such line is
                ' added.
                val = GetLoanInterest_ServiceFee(idgl4_st)

                ' An interest line is added when the loan's GL account has the interest account of
                ' the loan's method: the diminishing one for a diminishing loan, else the normal one.
                If (val.Interest_code <> "" And Not diminishing_return) Or (val.Interest_code_dim <> "" And diminishing_return) Then

                    Dim newrowInterest As DataRow = myDataSetTranDet.Tables(0).NewRow()

                    newrowInterest.Item("idtran") = IDTran
                    newrowInterest.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                    newrowInterest.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return

                    If diminishing_return = True Then
                        newrowInterest.Item("idgl4") = val.Interest_id_dim
                        newrowInterest.Item("gl4_code") = val.Interest_code_dim
                        newrowInterest.Item("gl4_name") = val.Interest_name_dim
                    Else
                        newrowInterest.Item("idgl4") = val.Interest_id
                        newrowInterest.Item("gl4_code") = val.Interest_code
                        newrowInterest.Item("gl4_name") = val.Interest_name
                    End If


                    newrowInterest.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    newrowInterest.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    newrowInterest.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    newrowInterest.Item("debit") = 0

                    ' A diminishing loan takes the interest computed above; any other loan takes
                    ' the interest amount returned by the loan picker.
                    If diminishing_return = True Then
                        newrowInterest.Item("credit") = Accrued_interest
                    Else
                        newrowInterest.Item("credit") = fSelectLoanPostedRelease.Interest_return
                    End If


                    ' The interest line goes through the same cycle as the principal line: add,
                    ' save so it gets an id, move to the last row, link the id to the loan, write
                    ' the id into the row and save again.
                    myDataSetTranDet.Tables(0).Rows.Add(newrowInterest)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()

                    With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                        Dim lastid As String = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If lastid <> 0 Then
                            TrandetLoanAdd(lastid, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = lastid
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With
                End If

                'If add on = true then there is no data
                If (val.Service_Fee_code <> "" And Not diminishing_return) Or (val.Service_Fee_code_dim <> "" And diminishing_return) Then
                    ' The service fee line follows the interest pattern, but its credit is always
                    ' the picker's service fee amount, whatever the loan method.
                    Dim newrowInterest As DataRow = myDataSetTranDet.Tables(0).NewRow()
                    newrowInterest = myDataSetTranDet.Tables(0).NewRow()
                    newrowInterest.Item("idtran") = IDTran
                    newrowInterest.Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                    newrowInterest.Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return

                    If diminishing_return = True Then
                        newrowInterest.Item("idgl4") = val.Service_Fee_id_dim
                        newrowInterest.Item("gl4_code") = val.Service_Fee_code_dim
                        newrowInterest.Item("gl4_name") = val.Service_Fee_name_dim
                    Else
                        newrowInterest.Item("idgl4") = val.Service_Fee_id
                        newrowInterest.Item("gl4_code") = val.Service_Fee_code
                        newrowInterest.Item("gl4_name") = val.Service_Fee_name
                    End If

                    newrowInterest.Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    newrowInterest.Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    newrowInterest.Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    newrowInterest.Item("debit") = 0
                    newrowInterest.Item("credit") = fSelectLoanPostedRelease.Service_fee_return


                    ' Add, save, read the new id, link it to the loan and save again, as for the
                    ' interest line.
                    myDataSetTranDet.Tables(0).Rows.Add(newrowInterest)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()

                    With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                        Dim lastid As String = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If lastid <> 0 Then
                            TrandetLoanAdd(lastid, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = lastid
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With
                End If

                ' Recomputes the voucher totals from the principal line and any interest and
                ' service fee lines now in the table.
                RefreshTotals()

                ' Returns the cursor to the credit cell of the first line.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", 0)

            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            MyTable.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    ''' <summary>
    ''' Appends one empty voucher line, ready for a loan or GL account to be chosen.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' A new line is refused while the last line has no GL account, so at most one blank
            ' line sits at the end of the voucher.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) Then Exit Sub
            End If

            Dim newrowTranDet As DataRow = myDataSetTranDet.Tables(0).NewRow()
            newrowTranDet.Item("idtran") = IDTran
            ' Debit and credit start at zero, so the totals can be summed before the user chooses
            ' an account.
            newrowTranDet.Item("debit") = "0"
            newrowTranDet.Item("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(newrowTranDet)

            myBindingSourceTranDet.MoveLast()
            ' Puts the cursor on the loan reference cell of the new line, where a loan is chosen.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+G / Edit GL: only the account of the current line changes; its client, amounts and
    ''' loan or account reference stay.
    ''' </summary>
    Private Sub UpdateGL_Only()
        ' Unlike UpdateGL, there is no test for a check, loan or receivable reference, and no link
        ' is removed, so a loan line keeps its loan link under the new account.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' Only the three account columns change, and the row is saved at once.
            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                End With
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection2)
    Private Sub UpdateGL()


        ' The same rights, open-voucher and unposted tests as the other methods, written out as
        ' nested Ifs.
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If IDTran = 0 Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' A line that carries a check or is tagged to a receivable or loan reference cannot
            ' take a plain GL account.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) = False Then
                Exit Sub
            End If

            'check reference not tagged
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then
                Exit Sub
            End If
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then
                Exit Sub
            End If


            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then

                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                    ' If a loan or receivable reference is still present, its link is deleted from
                    ' the database before the reference columns are cleared.
                    If IsDBNull(.Item("doc_num_loan")) = False Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        TrandetAccountDelete(.Item("idtrandet"))

                        .Item("doc_num_loan") = Nothing
                    End If


                    ' Clearing both reference columns makes the line a plain GL line.
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing


                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return


                    ' The first save gives a new row its database id; the id is then copied into
                    ' the row and the row is saved again.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' A line that already has an id keeps it; only a new row takes the id from
                    ' GetLastID.
                    If IsDBNull(.Item("idtrandet")) Then
                        .Item("idtrandet") = GetLastID()
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With


                ' Puts the cursor on the credit cell of the same line so that the amount can be
                ' entered.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            ' Any failure in the dialog or the saves is shown as a message box, and the method
            ' ends.
            MsgBox(ex.Message)

        Finally
        End Try
    End Sub

End Class
