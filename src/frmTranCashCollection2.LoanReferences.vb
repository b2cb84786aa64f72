' Ties the detail lines of a cash-collection entry to a posted loan or to a plain ledger account,
' and saves them through the form's shared detail table, binding source and MySQL adapter. On the
' loan path, the current detail row takes the principal credit. Interest and service-fee rows are
' then appended when the loan's account has codes for them, and each saved row is reread for its
' id and linked to the loan. Every routine first checks rights, an open unposted transaction and
' the state of the current row, then edits myDataSetTranDet.Tables(0) at the binding source
' position, so the grid, the binding source and the table must stay in step. AddTrandetItem only
' appends an unsaved blank row, which the other routines later fill and save.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient.MySqlException
Partial Public Class frmTranCashCollection2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the current blank detail row from a loan picked in fSelectLoanPostedRelease and adds
    ''' its interest and service-fee rows. For a declining loan the amounts are split from the
    ''' current principal balance. For other loans the dialog's principal, interest and fee amounts
    ''' are used as returned.
    ''' </summary>
    Private Sub UpdateLoanReference()
        Dim DTInstallmentSchedPayments As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            ' Users who are not admins need the add right. With no saved header (IDTran 0) or a
            ' posted entry, nothing may change.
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

            ' A row already tied to a check is left alone.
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

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then
                Exit Sub
            End If

            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Lets the form repaint after the dialog closes and before the balance query runs.
                Application.DoEvents()

                ' The index of the grid's last row, taken before any row is added. It is used
                ' below to decide whether the edited row gets the new id.
                Dim p_current_row_index As Integer = dgvTranDet.Rows.Count - 1


                Dim mAdd_on As Boolean = False
                mAdd_on = fSelectLoanPostedRelease.Add_on_return

                Dim mServiceAdd_on As Boolean = False
                mServiceAdd_on = fSelectLoanPostedRelease.Service_Add_on_return


                Dim mDim As Boolean = False
                mDim = fSelectLoanPostedRelease.diminishing_return


                Dim mInterestRate As Decimal = 0.0
                mInterestRate = fSelectLoanPostedRelease.Interest_rate_return

                Dim mLoan_Principal As Double = 0.0
                mLoan_Principal = fSelectLoanPostedRelease.Amort_return

                Dim mbalance As Double = 0.0

                Dim mInterest_Current As Double = 0.0

                Dim mInterest_Dim As Double = 0.0

                Dim mTranDate As Date
                Dim mIdGl4 As String = "" 'gl_loan_principal
                Dim mIdloan As String = ""
                ' Declining loans: the monthly installment from the dialog is split into interest
                ' and principal. The interest is computed on the principal balance as of the
                ' document date.
                If mDim Then
                    mTranDate = DateTimePickerDocDate.Value
                    mIdGl4 = fSelectLoanPostedRelease.Idgl4_return
                    mIdloan = fSelectLoanPostedRelease.Idloan_return
                    mbalance = Get_ClientLoanBalance_Principal(mIdloan, mIdGl4, mTranDate)
                    ' The interest is the monthly share of the yearly rate on the balance. For a
                    ' balance of 10000 at 12, this is 10000 * (0.12 / 12) = 100.00. The rate
                    ' division runs in Decimal, and Math.Round rounds a midpoint to the even cent.
                    mInterest_Current = Math.Round(mbalance * CDbl(CDec(mInterestRate / 100) / 12), 2)
                    ' The principal part is what is left of the installment. For an installment of
                    ' 1500 with interest of 100.00, it is 1400.00, and this becomes the credit on
                    ' the principal row.
                    mInterest_Dim = Math.Round(mLoan_Principal - mInterest_Current, 2)
                End If


                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)


                    ' When the dialog gives no loan id, the routine exits before anything is
                    ' written to the row or to Client_INFO.
                    If fSelectLoanPostedRelease.Idloan_return = Nothing Then
                        Exit Sub
                    End If

                    ' Client_INFO is form-wide state, so the picked client stays available to
                    ' other routines of the form.
                    Client_INFO.idclient = fSelectLoanPostedRelease.Idclient_return
                    Client_INFO.client_code = fSelectLoanPostedRelease.client_code_return
                    Client_INFO.client_name = fSelectLoanPostedRelease.client_name_return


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
                    ' A declining loan credits only the principal part of the installment. Other
                    ' loans credit the principal amount the dialog returns.
                    If mDim Then
                        .Item("credit") = mInterest_Dim
                    Else
                        .Item("credit") = fSelectLoanPostedRelease.Principal_return
                    End If


                    ' The first save stores the row so that the id read by GetLastID can be taken
                    ' as this row's id. That id is then linked to the loan with TrandetLoanAdd.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    Dim mTrandetID As String = GetLastID()
                    If mTrandetID <> 0.0 Then
                        TrandetLoanAdd(mTrandetID, fSelectLoanPostedRelease.Idloan_return)
                    End If
                    ' The id is written back only when the bound position is the last grid row
                    ' counted before the dialog. A second save then stores it.
                    If p_current_row_index = myBindingSourceTranDet.Position Then
                        .Item("idtrandet") = mTrandetID
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With


                Dim mIdGl As String = ""

                mIdGl = fSelectLoanPostedRelease.Idgl4_return

                'get from newly entry
                Dim orow As LOAN_PAYMENTS_ITEMS
                ' Reads the interest and service-fee accounts configured for the loan's principal
                ' account. Each has a regular set and a declining (_dim) set.
                orow = GetLoanInterest_ServiceFee(mIdGl)

                ' An interest line is added when the interest code of the loan's method is set: the
                ' declining one for a declining loan, else the regular one.
                If (orow.Interest_code <> "" And Not mDim) = True Or (orow.Interest_code_dim <> "" And mDim) = True Then

                    ' The interest row copies the loan and client columns from the principal row.
                    ' It takes the declining or the regular interest account.
                    Dim myrow As DataRow
                    myrow = myDataSetTranDet.Tables(0).NewRow

                    With myrow
                        .Item("idtran") = IDTran
                        .Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        If mDim Then
                            .Item("idgl4") = orow.Interest_id_dim
                            .Item("gl4_code") = orow.Interest_code_dim
                            .Item("gl4_name") = orow.Interest_name_dim
                        Else
                            .Item("idgl4") = orow.Interest_id
                            .Item("gl4_code") = orow.Interest_code
                            .Item("gl4_name") = orow.Interest_name
                        End If

                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("debit") = 0
                        ' For a declining loan, the credit is the interest computed above from the
                        ' balance. Otherwise it is the interest amount returned by the dialog.
                        If mDim Then
                            .Item("credit") = mInterest_Current
                        Else
                            .Item("credit") = fSelectLoanPostedRelease.Interest_return
                        End If

                    End With

                    myDataSetTranDet.Tables(0).Rows.Add(myrow)

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                    'update ctr no
                    myBindingSourceTranDet.MoveLast()
                    ' The row just added is expected to sit last in the binding source, so
                    ' MoveLast puts the position on it before its id is read and stored.
                    Dim mpos As Integer = myBindingSourceTranDet.Position
                    With myDataSetTranDet.Tables(0).Rows(mpos)
                        Dim mTrandetID As String = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If mTrandetID <> 0.0 Then
                            TrandetLoanAdd(mTrandetID, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = mTrandetID
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With

                End If



                ' The service fee follows the same rule as interest, using the fee codes. The
                ' credit is always the dialog's fee amount, whichever method the loan uses.
                If (orow.Service_Fee_code <> "" And Not mDim) = True Or (orow.Service_Fee_code_dim <> "" And mDim) = True Then

                    Dim myrow As DataRow
                    myrow = myDataSetTranDet.Tables(0).NewRow

                    myrow = myDataSetTranDet.Tables(0).NewRow

                    With myrow
                        .Item("idtran") = IDTran
                        .Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        If mDim Then
                            .Item("idgl4") = orow.Service_Fee_id_dim
                            .Item("gl4_code") = orow.Service_Fee_code_dim
                            .Item("gl4_name") = orow.Service_Fee_name_dim
                        Else
                            .Item("idgl4") = orow.Service_Fee_id
                            .Item("gl4_code") = orow.Service_Fee_code
                            .Item("gl4_name") = orow.Service_Fee_name
                        End If

                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("debit") = 0
                        .Item("credit") = fSelectLoanPostedRelease.Service_fee_return

                    End With

                    ' Saved, reread for its id, linked to the loan and saved again, in the same
                    ' order as the interest row.
                    myDataSetTranDet.Tables(0).Rows.Add(myrow)

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                    'update ctr no
                    myBindingSourceTranDet.MoveLast()
                    Dim mpos As Integer = myBindingSourceTranDet.Position
                    With myDataSetTranDet.Tables(0).Rows(mpos)
                        Dim mTrandetID As String = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If mTrandetID <> 0.0 Then
                            TrandetLoanAdd(mTrandetID, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = mTrandetID
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With

                End If

                ' Totals are recalculated once all rows are in. Focus then moves to the credit
                ' cell of the first grid row.
                RefreshTotals()
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", 0)

            End If

        Catch ex As Exception
            ' Rows saved before an error stay saved, because each adapter Update has already run.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        Finally
            DTInstallmentSchedPayments.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Fills the current blank row from a picked loan, crediting the dialog's principal, interest
    ''' and fee amounts as returned, with no balance-based split. The interest and fee rows carry
    ''' the loan reference columns only for add-on loans.
    ''' </summary>
    Private Sub UpdateLoanReference_org()
        Dim DTInstallmentSchedPayments As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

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

            ' Same guards as UpdateLoanReference: rights, an open unposted header, a non-empty
            ' table, no check link, and a current row with no references or account.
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

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then
                Exit Sub
            End If

            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Used below so that only a row in the last grid position receives the id read
                ' after saving.
                Dim p_current_row_index As Integer = dgvTranDet.Rows.Count - 1

                Dim mAdd_on As Boolean = False
                mAdd_on = fSelectLoanPostedRelease.Add_on_return

                Dim mServiceAdd_on As Boolean = False
                mServiceAdd_on = fSelectLoanPostedRelease.Service_Add_on_return


                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)


                    If fSelectLoanPostedRelease.Idloan_return = Nothing Then
                        Exit Sub
                    End If

                    Client_INFO.idclient = fSelectLoanPostedRelease.Idclient_return
                    Client_INFO.client_code = fSelectLoanPostedRelease.client_code_return
                    Client_INFO.client_name = fSelectLoanPostedRelease.client_name_return


                    ' The principal row takes the loan, client and account chosen in the dialog,
                    ' with the full principal amount as its credit.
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
                    .Item("credit") = fSelectLoanPostedRelease.Principal_return


                    ' Saving first and then reading GetLastID gives the id that is linked to the
                    ' loan and written back in the second save.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    Dim mTrandetID As String = GetLastID()
                    If mTrandetID <> 0.0 Then
                        TrandetLoanAdd(mTrandetID, fSelectLoanPostedRelease.Idloan_return)
                    End If
                    If p_current_row_index = myBindingSourceTranDet.Position Then
                        .Item("idtrandet") = mTrandetID
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With

                'add  interest and rosf

                Dim mIdGl As String = ""

                mIdGl = fSelectLoanPostedRelease.Idgl4_return

                'get from newly entry
                Dim orow As LOAN_PAYMENTS_ITEMS
                orow = GetLoanInterest_ServiceFee(mIdGl)

                ' An interest row is added whenever the loan's account has an interest code.
                If (orow.Interest_code <> "") = True Then

                    Dim myrow As DataRow
                    myrow = myDataSetTranDet.Tables(0).NewRow

                    With myrow
                        .Item("idtran") = IDTran

                        ' The loan id and document number go on the interest row only when the
                        ' dialog marks the loan as add-on.
                        If mAdd_on Then
                            .Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return

                        End If
                        .Item("idgl4") = orow.Interest_id

                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = orow.Interest_code
                        .Item("gl4_name") = orow.Interest_name
                        .Item("debit") = 0
                        .Item("credit") = fSelectLoanPostedRelease.Interest_return

                    End With

                    myDataSetTranDet.Tables(0).Rows.Add(myrow)

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                    'update ctr no
                    myBindingSourceTranDet.MoveLast()
                    ' Relies on the new row being last, so the position after MoveLast points to
                    ' it.
                    Dim mpos As Integer = myBindingSourceTranDet.Position
                    With myDataSetTranDet.Tables(0).Rows(mpos)
                        Dim mTrandetID As String = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If mTrandetID <> 0.0 Then
                            TrandetLoanAdd(mTrandetID, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = mTrandetID
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With

                End If


                'add service fee
                If (orow.Service_Fee_code <> "") = True Or (orow.Service_Fee_code <> "") = True Then

                    Dim myrow As DataRow
                    myrow = myDataSetTranDet.Tables(0).NewRow

                    myrow = myDataSetTranDet.Tables(0).NewRow

                    With myrow
                        .Item("idtran") = IDTran

                        ' The add-on rule for the loan columns also applies to the service-fee
                        ' row.
                        If mAdd_on Then
                            .Item("idloan") = fSelectLoanPostedRelease.Idloan_return
                            .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return

                        End If

                        .Item("idgl4") = orow.Service_Fee_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = orow.Service_Fee_code
                        .Item("gl4_name") = orow.Service_Fee_name
                        .Item("debit") = 0
                        .Item("credit") = fSelectLoanPostedRelease.Service_fee_return

                    End With

                    myDataSetTranDet.Tables(0).Rows.Add(myrow)

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                    'update ctr no
                    myBindingSourceTranDet.MoveLast()
                    Dim mpos As Integer = myBindingSourceTranDet.Position
                    With myDataSetTranDet.Tables(0).Rows(mpos)
                        Dim mTrandetID As String = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If mTrandetID <> 0.0 Then
                            TrandetLoanAdd(mTrandetID, fSelectLoanPostedRelease.Idloan_return)
                        End If
                        .Item("idtrandet") = mTrandetID
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End With

                End If

                ' After the totals are updated, focus goes to the credit cell of the grid's last
                ' row.
                RefreshTotals()
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.Rows.Count - 1)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            DTInstallmentSchedPayments.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Sets the current row's account to one picked in fSelectGL and clears the row's AR and loan
    ''' references. Unlike the loan routine, a row that already has an account may be given a new
    ''' one.
    ''' </summary>
    Private Sub UpdateGL()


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

            ' Rows tied to a check, or carrying an AR or loan reference, are not changed.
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

                    ' A row with a loan reference has its loan link deleted by its idtrandet
                    ' before the reference is cleared.
                    If IsDBNull(.Item("doc_num_loan")) = False Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    ' A row with an AR reference has its account link deleted by its idtrandet.
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        TrandetAccountDelete(.Item("idtrandet"))

                        .Item("doc_num_loan") = Nothing
                    End If


                    .Item("idtran") = IDTran
                    ' Both reference columns are cleared, so the row becomes a plain ledger line
                    ' for the picked account.
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing


                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return


                    ' The first save stores the row. If the row was new, GetLastID then gives its
                    ' id, which the second save stores.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' Rows that already had an id keep it. Only a row without one takes the value
                    ' from GetLastID.
                    If IsDBNull(.Item("idtrandet")) Then
                        .Item("idtrandet") = GetLastID()
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With


                ' Focus moves to the credit cell of the same grid row so the amount can be
                ' entered.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Appends a blank detail row with zero debit and credit to the in-memory table only. It is
    ''' written to the database when one of the routines above fills and saves it.
    ''' </summary>
    Private Sub AddTrandetItem()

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

            ' When the last row has no account yet, no further row is added. This keeps empty rows
            ' from piling up.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idgl4")) Then
                    Exit Sub
                End If
            End If

            Dim myrow As DataRow
            myrow = myDataSetTranDet.Tables(0).NewRow

            With myrow
                .Item("idtran") = IDTran
                .Item("debit") = "0"
                .Item("credit") = "0"
            End With

            myDataSetTranDet.Tables(0).Rows.Add(myrow)

            ' MoveLast puts the binding position, and so the current grid row, on the new row.
            myBindingSourceTranDet.MoveLast()

            ' Focus goes to the loan reference cell of the new row, ready for a loan or account to
            ' be picked.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
        End Try
    End Sub

End Class
