' Runs the document workflow of a cash collection voucher screen: creating a voucher under a
' chosen starting number and collector, filling detail lines from posted loans, GL accounts or
' checks, and posting, cancelling or re-assigning the collector. All methods share the form's
' state: IDTran, CollectorID and the right flags gbAdminStatus and AddRight, plus the paired
' DataSet, BindingSource and adapter for headers, detail lines, checks and expenses. New detail
' lines are saved with the adapter at once, and the value GetLastID returns right after that save
' becomes the line's idtrandet, so it can be linked to its loan or collector. Posting deletes zero
' lines, removes any existing cash line, and adds one cash debit for the net credits, so posting
' again after unposting rebuilds the cash line rather than adding a second one.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashCollectionReprint

    ' (as in frmTranCashCollection)
    Private Sub ButtonChangeCollector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonChangeCollector.Click
        ' The collector changes only while the voucher is unposted, and ChangeCollector checks
        ' that itself.
        ChangeCollector()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ButtonCollectorSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCollectorSetting.Click
        ' CollectorID set here is what AddNewDocument requires to be above zero and what
        ' TotalCollection filters on; a dialog closed without OK keeps the current collector.
        Try
            If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                CollectorID = fSelectCollector.idcollector_return
                ' Focus moves to the add button, since picking a collector is normally followed by
                ' adding a document.
                btnAdd.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ButtonStartingNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonStartingNumber.Click
        ' Picks a starting number, then optionally a collector, then creates the voucher from
        ' them.
        StartingNumber()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub CheckBoxCancelled_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxCancelled.Click
        ' CancelTran reads CheckBoxCancelled itself to choose between cancelling and
        ' un-cancelling.
        CancelTran()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxPosted.Click
        ' PostTran reads CheckBoxPosted itself to choose between posting and unposting.
        PostTran()
    End Sub

    ' (as in frmTranCashCollection)
    Private Function TotalCollection() As Double
        ' Returns the sum of credits on today's posted, uncancelled vouchers for the current
        ' collector, and 0 when there is no collector, no match or an error; errors are shown in a
        ' message box and not rethrown.
        Dim result As Double = 0
        Dim myCommand As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        Dim myTable As New DataTable
        Dim doc_date_today As String = Nothing

        Try
            If CollectorID > 0 Then
                ' The server's date is used rather than the local clock, formatted as
                ' year-month-day to match the doc_date comparison in the query.
                doc_date_today = Format(GetServerDate(), "yyyy-MM-dd")

                myCommand.Connection = myConn
                ' The joins are LEFT JOINs, but the WHERE clause tests columns of tran and
                ' tran_collector, so only lines whose voucher has that collector and date are
                ' counted.
                myCommand.CommandText = "SELECT sum(td.credit) as total_collection " & _
                                        "FROM trandet td " & _
                                        "LEFT JOIN tran t on td.idtran=t.idtran " & _
                                        "LEFT JOIN tran_collector tc on t.idtran=tc.idtran " & _
                                        "WHERE tc.idcollector=@idcollector AND t.doc_date=@doc_date AND t.posted='1' AND t.cancelled='0' "
                myCommand.Parameters.AddWithValue("@idcollector", CollectorID)
                myCommand.Parameters.AddWithValue("@doc_date", doc_date_today)

                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myTable)

                If myTable.Rows.Count > 0 Then
                    ' SUM over no matching lines still returns one row holding NULL, so the DBNull
                    ' test is what leaves the result at 0 in that case.
                    If Not IsDBNull(myTable.Rows(0)("total_collection")) Then
                        result = myTable.Rows(0)("total_collection").ToString
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command, adapter and table are disposed on every path, including after an error.
            myCommand.Dispose()
            myAdapter.Dispose()
            myTable.Dispose()
        End Try

        Return result

    End Function

    ' (as in frmTranCashCollection)
    Private Sub StartingNumber()
        ' A user who is neither admin nor holds AddRight leaves without any message.
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            ' The document type is passed in so the dialog offers only numbers of this voucher
            ' type.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the dialog closes and before the next
                ' dialog opens.
                System.Windows.Forms.Application.DoEvents()
                Me.TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

                ' If the collector dialog is cancelled, the previous CollectorID and name stay in
                ' use.
                If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                    CollectorID = fSelectCollector.idcollector_return
                End If

                ' The voucher is created with the chosen number whether or not a new collector was
                ' picked.
                AddNewDocument_Auto(StartingNumber_iddoc_num, Me.TextBoxStartingNumber.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub AddCheckItem()

        Try
            ' Adding a check needs the right to add, an open voucher that is not posted, and at
            ' least one detail line.
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' If the last check still has no bank branch, no further check is added, so only one
            ' unfinished check exists at a time.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_branch")) Then
                    Exit Sub
                End If
            End If

            ' Position 0 is selected before dgvTranDet.CurrentRow is read, so the check's client
            ' and account name come from the grid's current row after this move.
            myBindingSourceTranDet.Position() = 0

            ' A check must carry a client, so a first line without idclient blocks the new check.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' Text that is not a number makes CType throw, which the Catch below shows as a
            ' message.
            Dim total_credit As Double = CType(TextBoxTotalCredit.Text, Double)
            If total_credit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                ' The check starts with the placeholder number NONE and amount 0, for the user to
                ' complete in the grid; the payee is the company name cut to its first 30
                ' characters.
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                ' The row is only added to the in-memory check table; no adapter update happens
                ' here.
                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                ' The cursor is put on the new check's number cell so it can be typed at once.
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
        ' The table, adapter and command are created and disposed but do not take part in the
        ' queries this method makes.
        Dim MyTable As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Only a blank line can be filled from a loan: a line already tied to a check, an AR
            ' document, a loan or a GL account is left as it is.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                ' The index of the last grid row is taken before any line is added; it later
                ' decides whether the saved id is written back into the edited line.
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

                ' For a diminishing loan, interest is computed on the principal balance as of the
                ' voucher date, and the principal part is the amortization minus that interest.
                If diminishing_return = True Then
                    Debit_date = DateTimePickerDocDate.Value
                    idgl4 = fSelectLoanPostedRelease.Idgl4_return
                    idloan = fSelectLoanPostedRelease.Idloan_return
                    Balance = Get_ClientLoanBalance_Principal(idloan, idgl4, Debit_date)
                    ' The rate is divided by 100 and by 12, then rounded to cents; a balance of
                    ' 12,000.00 at rate 12 gives 12000 × 0.01 = 120.00.
                    Accrued_interest = System.Math.Round(Balance * (Interest_rate / 100 / 12), 2)
                    ' With an amortization of 1,000.00 and interest of 120.00, the loan line is
                    ' credited 880.00.
                    Deduction_Difference_Co_Maker = System.Math.Round(Principal - Accrued_interest, 2)
                End If

                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                    ' If the dialog gave no loan id, the method leaves before anything is written
                    ' to the line.
                    If fSelectLoanPostedRelease.Idloan_return <> Nothing Then
                        Client_INFO.idclient = fSelectLoanPostedRelease.Idclient_return
                        Client_INFO.client_code = fSelectLoanPostedRelease.client_code_return
                        Client_INFO.client_name = fSelectLoanPostedRelease.client_name_return
                    Else
                        Exit Sub
                    End If


                    ' Every reference field of the current line is filled from the chosen loan,
                    ' and the line is credit-only with debit 0.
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

                    ' A diminishing loan credits the computed principal part; any other loan
                    ' credits the principal amount the dialog returned.
                    If diminishing_return = True Then
                        .Item("credit") = Deduction_Difference_Co_Maker
                    Else
                        .Item("credit") = fSelectLoanPostedRelease.Principal_return
                    End If


                    ' The line is saved before GetLastID is called, so there is a saved row for
                    ' that value to refer to.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    Dim lastid As String = GetLastID()
                    ' The loan link is written only when GetLastID gives a nonzero id.
                    If lastid <> 0 Then
                        TrandetLoanAdd(lastid, fSelectLoanPostedRelease.Idloan_return)
                    End If


                    ' The id is written back only when the edited line is the grid's last row.
                    If LastRow = myBindingSourceTranDet.Position Then
                        .Item("idtrandet") = lastid
                    End If
                    ' The second save stores the written-back id along with any other pending
                    ' edits.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With

                Dim idgl4_st As String = ""

                idgl4_st = fSelectLoanPostedRelease.Idgl4_return
                Dim val As LOAN_PAYMENTS_ITEMS
                ' Looks up the interest and service fee accounts tied to the loan's GL account,
                ' both the normal and the diminishing variant.
                val = GetLoanInterest_ServiceFee(idgl4_st)

                ' An interest line is added when the loan's GL account has the interest account of
                ' the loan's method: the diminishing one for a diminishing loan, else the normal one.
                If (val.Interest_code <> "" And Not diminishing_return) Or (val.Interest_code_dim <> "" And diminishing_return) Then

                    ' The interest line copies the loan and client references of the principal
                    ' line and differs only in account and amount.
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

                    ' A diminishing loan credits the interest computed above; any other loan
                    ' credits the interest amount the dialog returned.
                    If diminishing_return = True Then
                        newrowInterest.Item("credit") = Accrued_interest
                    Else
                        newrowInterest.Item("credit") = fSelectLoanPostedRelease.Interest_return
                    End If


                    ' Add, save, move to the last row, read the id, link it to the loan, write it
                    ' into the row and save again; the service fee line below follows the same
                    ' steps.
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
                    ' The service fee line always credits the dialog's service fee; only its
                    ' account depends on whether the loan is diminishing.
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

                ' Totals are refreshed once all lines are in, and the cursor goes to the credit
                ' cell of the first row.
                RefreshTotals()

                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", 0)

            End If
        Catch ex As Exception
            ' Errors are shown through ErrorMessage and not rethrown; lines saved before the error
            ' stay saved.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            MyTable.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub UpdateReadOnlyStatus()
        Try
            ' A posted voucher locks the amounts, the check_in column, the check number and date,
            ' the explanation and the date button for every user.
            If CheckBoxPosted.Checked Then
                CheckBoxPosted.ForeColor = Color.Green

                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True

                dgvTranDet.Columns("check_in").ReadOnly = True

                dgvCheck.Columns("check_number").ReadOnly = True
                dgvCheck.Columns("check_date").ReadOnly = True

                Me.TextBoxExplanation.ReadOnly = True

                Me.ButtonSetDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.Black

                ' On an unposted voucher, amounts and check fields become editable only for admins
                ' or users holding AddRight.
                If Not (gbAdminStatus Or AddRight) Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True

                    dgvCheck.Columns("check_number").ReadOnly = True
                    dgvCheck.Columns("check_date").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False

                    dgvCheck.Columns("check_number").ReadOnly = False
                    dgvCheck.Columns("check_date").ReadOnly = False
                End If

                ' The explanation box is editable only when it already holds text; an empty one
                ' stays read-only.
                If Not TextBoxExplanation.Text = "" Then
                    Me.TextBoxExplanation.ReadOnly = False
                Else
                    Me.TextBoxExplanation.ReadOnly = True
                End If

                Me.ButtonSetDate.Enabled = True
            End If

            ' Cancelled shows in red and summary in green; each returns to black when unchecked.
            If Me.CheckBoxCancelled.Checked Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.Black
            End If

            If CheckBoxSummary.Checked Then
                Me.CheckBoxSummary.ForeColor = Color.Green
            Else
                Me.CheckBoxSummary.ForeColor = Color.Black
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    ''' <summary>
    ''' Appends one empty voucher line, ready for a loan or GL account to be chosen.
    ''' </summary>
    Private Sub AddTrandetItem()
        Try
            ' Needs the right to add and an open voucher that is not posted.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' A new line is refused while the last line has no GL account, so at most one blank
            ' line sits at the end; the position has already moved to the last line even when the
            ' method exits here.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) Then Exit Sub
            End If

            Dim newrowTranDet As DataRow = myDataSetTranDet.Tables(0).NewRow()
            newrowTranDet.Item("idtran") = IDTran
            ' Debit and credit start at zero so totals computed over the table include the new row
            ' as 0.
            newrowTranDet.Item("debit") = "0"
            newrowTranDet.Item("credit") = "0"
            ' The blank line is only added in memory; it is saved later, when it is filled or on
            ' posting.
            myDataSetTranDet.Tables(0).Rows.Add(newrowTranDet)

            myBindingSourceTranDet.MoveLast()
            ' The cursor goes to the loan document cell, the usual first entry of a line.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub AddNewDocument()
        ' The header row is created before the Try block so the Catch can remove it if the save
        ' fails.
        Dim dbrowTran As DataRow = myDataSetTran.Tables(0).NewRow

        Dim iddoc_num As String = Nothing

        Dim doc_num As String = Nothing

        Try
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If

            ' A voucher cannot be created without a collector, since one is linked to the header
            ' right after it is saved.
            If CollectorID <= 0 Then
                MsgBox("No collectors. Please register a collector.", MsgBoxStyle.Information, Me.Text)
                ButtonCollectorSetting.Focus()
                Exit Sub
            End If

            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            ' The unused-number dialog is seeded with the document type and the starting number
            ' id, so it offers numbers from that point.
            fSelectDocumentUnused.iddoc_type_pass = Me.DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = Me.StartingNumber_iddoc_num


            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

            Else
                ' Closing the dialog without choosing a number creates nothing.
                Exit Sub
            End If

            ' The voucher date is reset to the system date gsSystemDate before it is copied into
            ' the header.
            DateTimePickerDocDate.Value = gsSystemDate

            dbrowTran("idproject") = ProjectID
            dbrowTran("iddoc_num") = iddoc_num
            dbrowTran("idusers") = gsUserID
            dbrowTran("iddoc_type") = DocType_ID
            dbrowTran("doc_date") = Me.DateTimePickerDocDate.Value
            ' A new header starts unposted, uncancelled, not summarized and not reprinted.
            dbrowTran("cancelled") = False
            dbrowTran("posted") = False
            dbrowTran("date_created") = GetServerDate()
            dbrowTran("update_tag") = False
            dbrowTran("summary") = False
            dbrowTran("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(dbrowTran)
            myBindingSourceTran.EndEdit()
            ' The header is saved first; the value GetLastID then returns is used as the voucher
            ' id for the collector link.
            myAdapterTran.Update(myDataSetTran.Tables(0))
            Dim iLastID As String = GetLastID()

            TranCollectorAdd(iLastID, CollectorID)


            'new doc num

            Dim dbrow_docnumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow

            ' The chosen number is recorded as used for this project and document type; the row is
            ' only added in memory here.
            dbrow_docnumUsed("iddoc_num") = iddoc_num
            dbrow_docnumUsed("doc_num") = doc_num
            dbrow_docnumUsed("idproject") = ProjectID
            dbrow_docnumUsed("iddoc_type") = DocType_ID
            dbrow_docnumUsed("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(dbrow_docnumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            ' Starts the voucher with a blank line, subject to AddTrandetItem's own checks.
            AddTrandetItem()

            RefreshTotals()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' On failure, only an in-memory header row that was added and not saved is removed.
            If dbrowTran.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(dbrowTran)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub CancelTran()
        ' The date check runs before anything else, so even an admin cannot cancel or un-cancel
        ' when it fails.
        If Not Compare_SystemDate_DocDate(Me.DateTimePickerDocDate.Value) Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        ' Only admins can cancel or un-cancel; others leave without a message.
        If Not gbAdminStatus Then Exit Sub

        If IDTran = 0 Then
            Exit Sub
        End If

        Try
            If Me.CheckBoxCancelled.Checked Then
                ' Un-cancelling clears only the cancelled flag and saves the header; the posted
                ' flag set by cancelling stays set.
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.CheckBoxCancelled.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()

                    ' Audit entries are logged under OR with the document number and the date
                    ' formatted as year, short month name and day.
                    audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & Me.TextBoxDocNum.Text
                    audit_activity = "UN-CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Add_Audit_Trail(audit_activity, "OR", audit_str)
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Cancelling also marks the voucher posted, so UpdateReadOnlyStatus locks it
                    ' like any posted voucher.
                    Me.CheckBoxCancelled.Checked = True
                    Me.CheckBoxPosted.Checked = True


myBindingSourceTran.EndEdit()
myBindingSourceTranDet.EndEdit()
myBindingSourceCheck.EndEdit()
myBindingSourceExp.EndEdit()

' All four tables are saved so that pending edits on lines, checks and expenses are stored
' together with the cancelled header.
myAdapterTran.Update(myDataSetTran.Tables(0))
myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
myAdapterCheck.Update(myDataSetCheck.Tables(0))
myAdapterExp.Update(myDataSetExp.Tables(0))

RefreshTotals()
UpdateReadOnlyStatus()

                    audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & Me.TextBoxDocNum.Text
                    audit_activity = "CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Add_Audit_Trail(audit_activity, "OR", audit_str)

                    ' The confirmation is shown only after the saves and the audit entry succeed.
                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub PostTran()
        Try
            ' A user who is neither admin nor holds AddRight leaves without a message.
            If Not gbAdminStatus Then
                If Not AddRight Then Exit Sub
            End If
            ' On a posted voucher the only action is unposting, allowed for admins whose date
            ' check passes; everyone else leaves here silently.
            If CheckBoxPosted.Checked Then
                If gbAdminStatus Then
                    If Not Compare_SystemDate_DocDate(Me.DateTimePickerDocDate.Value) Then
                        MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                        Exit Sub
                    End If
                    If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                        ' Unposting clears the flag and saves the header only; the cash line added
                        ' by posting stays until the voucher is posted again.
                        CheckBoxPosted.Checked = False
                        myBindingSourceTran.EndEdit()
                        myAdapterTran.Update(myDataSetTran.Tables(0))

                        UpdateReadOnlyStatus()

                        audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                        audit_reference = "#" & Me.TextBoxDocNum.Text
                        audit_activity = "UN-POSTED"
                        audit_str = audit_reference & " / " & audit_doc_date

                        Add_Audit_Trail(audit_activity, "OR", audit_str)
                    End If
                End If
                Exit Sub
            End If
            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' Pending line edits are saved first so lines entered since the last save are counted
            ' below.
            If myDataSetTranDet.HasChanges Then
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If
            Dim total_items_credit As Integer = 0
            ' Counts lines whose idtrandet is above zero; with none, there is nothing to post.
            total_items_credit = CInt(myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0"))
            If IsDBNull(total_items_credit) Or total_items_credit = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            Dim foundRows() As DataRow
            ' Lines with both debit and credit at zero are removed through the binding source and
            ' deleted from the database by the update that follows.
            foundRows = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
            If foundRows.Count > 0 Then
                For x As Integer = 0 To foundRows.Count - 1
                    Dim idtrandet As String = foundRows(x)("idtrandet")
                    Dim result As Integer
                    result = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                    If result >= 0 Then
                        myBindingSourceTranDet.RemoveAt(result)
                    End If
                Next
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

            ' If removing the zero lines emptied the voucher, nothing is posted.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                MsgBox("Nothing to Post", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If

            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                MDIParent1.StatusInitial.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor

                System.Windows.Forms.Application.DoEvents()

                Dim total_items_before As Integer = myDataSetTranDet.Tables(0).Rows.Count


                Dim cash_info As GL_INFO

                ' Any existing line on the default cash-on-hand account is removed, so posting
                ' after an unpost rebuilds the cash line instead of doubling it.
                cash_info = GetCashOnHand()

                Dim result_cash As Integer
                result_cash = myBindingSourceTranDet.Find("idgl4", cash_info.idgl4)

                If result_cash >= 0 Then
                    myBindingSourceTranDet.Position = result_cash
                    myBindingSourceTranDet.RemoveCurrent()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                ' When another cash account is chosen, its line is removed too, and cash_info
                ' switches to that account for the new cash line.
                If CheckBoxSelectOtherCash.Checked Then
                    cash_info = GetCashOnHand_Other(ComboBoxOtherCash.SelectedValue)
                    Dim result_cash_other As Integer = myBindingSourceTranDet.Find("idgl4", cash_info.idgl4)
                    If result_cash_other >= 0 Then
                        myBindingSourceTranDet.Position = result_cash_other
                        myBindingSourceTranDet.RemoveCurrent()
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If
                End If

                Dim total_credit As Double = 0
                Dim total_debit As Double = 0
                Dim net_cash_amount As Double = 0

                If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                    ' Debit and credit totals are rounded to cents before the net cash amount is
                    ' taken.
                    total_debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    total_credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    ' Credits 1,500.00 with debits 200.00 give a net cash amount of 1,300.00.
                    net_cash_amount = Math.Round(total_credit - total_debit, 2)

                    Dim total_check As Double = 0
                    If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                        total_check = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
                    End If
                    ' Net cash minus checks is shown as the cash total; with 500.00 in checks,
                    ' 1,300.00 shows as 800.00.
                    Me.TextBoxTotalCash.Text = FormatNumber(net_cash_amount - total_check, 2, TriState.True, TriState.True, TriState.UseDefault)
                End If
                ' Only a positive net amount is posted, as one cash debit line; otherwise the
                ' method stops unposted, and cash lines removed above stay removed.
                If net_cash_amount > 0 Then
                    Dim newRowTranDet As DataRow = myDataSetTranDet.Tables(0).NewRow
                    newRowTranDet("idtran") = IDTran
                    newRowTranDet("idgl4") = cash_info.idgl4
                    newRowTranDet("gl4_code") = cash_info.gl4_code
                    newRowTranDet("gl4_name") = cash_info.gl4_name
                    newRowTranDet("debit") = net_cash_amount
                    newRowTranDet("credit") = "0"
                    myDataSetTranDet.Tables(0).Rows.Add(newRowTranDet)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    Dim iLastID As String = GetLastID()

                    myBindingSourceTranDet.MoveLast()
                    ' The id from GetLastID is written into the new cash line, which MoveLast has
                    ' made current.
                    myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = iLastID
                Else
                    MsgBox("No cash payments. Not posted.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                Me.CheckBoxPosted.Checked = True

                ' On a cancelled voucher every line's debit and credit is set to zero before
                ' saving.
                If CheckBoxCancelled.Checked = True Then
                    With Me.dgvTranDet
                        If .RowCount > 0 Then
                            For x As Integer = 0 To .RowCount - 1
                                .Rows(x).Cells("debit").Value = 0
                                .Rows(x).Cells("credit").Value = 0
                            Next
                        End If
                    End With
                End If


' All four tables are saved so the posted flag, the new cash line and any pending edits are stored
' together.
myBindingSourceTran.EndEdit()
myBindingSourceTranDet.EndEdit()
myBindingSourceCheck.EndEdit()
myBindingSourceExp.EndEdit()

myAdapterTran.Update(myDataSetTran.Tables(0))
myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
myAdapterCheck.Update(myDataSetCheck.Tables(0))
myAdapterExp.Update(myDataSetExp.Tables(0))

RefreshTotals()
UpdateReadOnlyStatus()

                audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & Me.TextBoxDocNum.Text
                audit_activity = "POSTED"
                audit_str = audit_reference & " / " & audit_doc_date

                ' The POSTED entry is logged under OR, like cancel and unpost.
                Add_Audit_Trail(audit_activity, "OR", audit_str)

                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Status text, cursor and focus are restored whether posting succeeded, stopped early
            ' or failed.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Function ChangeCollector() As String
        ' The voucher's collector changes only when a collector is chosen and the voucher is
        ' unposted; a posted voucher is left unchanged without a message.
        Dim result As String = ""
        Dim myCommand As New MySqlCommand
        Try
            If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                If CheckBoxPosted.Checked Then

                Else
                    Dim idcollector As String = fSelectCollector.idcollector_return
                    ' The voucher id comes from the current header row of the binding source.
                    Dim tran_id As String = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran")
                    myCommand.Connection = myConn
                    ' The link is changed directly in tran_collector with SQL, outside the form's
                    ' datasets.
                    myCommand.CommandText = "UPDATE tran_collector t SET t.idcollector=@idcollector WHERE t.idtran=@idtran"
                    myCommand.Parameters.AddWithValue("@idcollector", idcollector)
                    myCommand.Parameters.AddWithValue("@idtran", tran_id)
                    myCommand.ExecuteNonQuery()

                    ' The collector label changes only after the update ran without error.
                    Me.TextBoxCollector.Text = fSelectCollector.collector_name_return

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Ctrl+G / Edit GL: only the account of the current line changes; its client, amounts and
    ''' loan or account reference stay.
    ''' </summary>
    Private Sub UpdateGL_Only()
        Try
            ' Unlike UpdateGL, this keeps loan and AR references and does not delete their links,
            ' so only the account changes.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                End With
                ' The change is saved at once.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection2)
    Private Sub UpdateGL()


        Try
            ' Needs admin or AddRight, an open voucher that is not posted, and at least one line.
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

            ' Lines tied to a check are left as they are.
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

                    ' When the row still carries a loan or AR reference, its link is deleted
                    ' through its idtrandet before the reference is cleared.
                    If IsDBNull(.Item("doc_num_loan")) = False Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        TrandetAccountDelete(.Item("idtrandet"))

                        .Item("doc_num_loan") = Nothing
                    End If


                    ' Both document references are cleared, so after this the line refers only to
                    ' the chosen GL account.
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing


                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return


                    ' The line is saved first; if it still has no idtrandet afterwards, it is new,
                    ' and the value GetLastID returns is written in and saved again.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    If IsDBNull(.Item("idtrandet")) Then
                        .Item("idtrandet") = GetLastID()
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With


                ' The cursor moves to the credit cell of the same line so the amount can be
                ' entered next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
        End Try
    End Sub

End Class
