Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The row is created before the Try so the Catch block can read its RowState; it stays
        ' Detached until it is added to the table below.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        Dim iddoc_type As String = GetDocTypeID("DM/CM")

        Try
            If Not gbAdminStatus And AddRight = False Then
                Exit Sub
            End If

            Dim iddoc_num As String 'iddoc_num
            Dim doc_num As String 'doc_num
            Dim stridgl4 As String
            Dim str_gl4_code As String
            Dim str_gl4_name As String
            Dim str_client_code As String
            Dim str_account_name As String
            Dim debit As Double
            Dim credit As Double
            Dim doc_num_loan As String
            Dim idloan As String
            Dim doc_num_ar As String
            Dim idaccount_register As String
            Dim idclient As String
            Dim strid As String

            iddoc_num = Nothing
            doc_num = Nothing
            Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
            ' GetAvailableDocNum has already marked the number used in doc_num; when it finds no
            ' free number, or finds one that a tran already uses, the iddoc_num it returns is left
            ' unset and the method stops here.
            documentnumberitems = GetAvailableDocNum(iddoc_type)
            iddoc_num = documentnumberitems.iddoc_num
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            ' The document date comes from the server clock rather than the workstation, and is
            ' then passed through DateValidation; whatever that returns is both shown in the
            ' picker and stored as doc_date.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            ' The header must reach the database before GetLastID is read, since that value
            ' becomes IDTran and is written into every detail row copied below.
            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            IDTran = GetLastID()

            ' CV_iddoc_num holds the voucher's document id for ButtonViewVoucher_Click and
            ' Delete_CV; an empty value there means no voucher exists.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            ' With no loan detail rows, only the header is saved and the loan row is not linked to
            ' it.
            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Appending "" turns DBNull into an empty string, so an empty idloan or
                    ' idaccount_register means the source row carries no such link; the previous
                    ' loan's id is what the voucher line records as idloan.
                    idloan = TranDT_dt.Rows(i)("idloan_previous") & ""
                    doc_num_loan = TranDT_dt.Rows(i)("doc_num_loan") & ""
                    idaccount_register = TranDT_dt.Rows(i)("idaccount_register") & ""
                    doc_num_ar = TranDT_dt.Rows(i)("doc_num_ar") & ""

                    Dim myrow_det_cv As DataRow
                    myrow_det_cv = myDataSetTranDetCV.Tables(0).NewRow

                    myrow_det_cv("idtran") = IDTran

                    If idloan <> "" Then
                        myrow_det_cv("idloan") = idloan
                        myrow_det_cv("doc_num_loan") = doc_num_loan
                    End If

                    If idaccount_register <> "" Then
                        myrow_det_cv("idaccount_register") = idaccount_register
                        myrow_det_cv("doc_num_ar") = doc_num_ar
                    End If

                    myrow_det_cv("idgl4") = stridgl4
                    myrow_det_cv("gl4_code") = str_gl4_code
                    myrow_det_cv("gl4_name") = str_gl4_name
                    myrow_det_cv("idclient") = idclient
                    myrow_det_cv("client_code") = str_client_code
                    myrow_det_cv("account_name") = str_account_name
                    myrow_det_cv("debit") = debit
                    myrow_det_cv("credit") = credit

                    myDataSetTranDetCV.Tables(0).Rows.Add(myrow_det_cv)
                    myBindingSourceTranDetCV.EndEdit()
                    ' Each line is saved on its own so that the GetLastID read right after belongs
                    ' to this line, which the loan and account register link tables need.
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' A line is linked to its loan or account register only when a nonzero id came
                    ' back; one line can receive both links.
                    If strid <> 0 Then

                        If idloan <> "" Then
                            TrandetLoanAdd(strid, idloan)
                        End If
                        If idaccount_register <> "" Then
                            TrandetAccountAdd(strid, idaccount_register)
                        End If

                    End If

                Next

                ' Saves any pending edits in the loan's own detail table, then stamps row 0 of the
                ' loan table with the new IDTran so the loan points to its voucher.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unchanged means myAdapterTran.Update accepted the header, so it exists in the
            ' database and the form's voucher fields are cleared with it; Added means it never
            ' reached the database.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' Any row still attached is taken out of the local table so a later Update of
            ' myDataSetTran does not insert it.
            If myrow.RowState <> DataRowState.Detached Then
                myDataSetTran.Tables(0).Rows.Remove(myrow)
            End If
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Reserves the lowest-numbered unused document number of the given type. Example: with unused
    ''' ids 7 and 9, row 7 is read; if proc_check_tran_exist reports no tran for 7, it is marked
    ''' used and returned with its doc_num. If a tran already uses 7, it is still marked used so the
    ''' next call moves on to 9, a message is shown, and the returned items carry no number. Errors
    ''' are shown and the items are returned as they stand.
    ''' </summary>
    Private Function GetAvailableDocNum(ByVal iddoc_type As String) As DOCUMENT_NUMBER_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
        Dim documentnumberitemsnothing As DOCUMENT_NUMBER_ITEMS
        ' The returned value starts as a new DOCUMENT_NUMBER_ITEMS; its fields are set only in the
        ' first branch below.
        documentnumberitemsnothing = documentnumberitems
        Dim strsql As String

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type)

            da.SelectCommand = cmd

            da.Fill(dt)

            Dim dt_doc_num As DataTable = dt
            If dt_doc_num.Rows.Count > 0 Then

                strsql = dt_doc_num.Rows(0)("iddoc_num").ToString

                If Not Check_Tran_Exist(strsql) Then 'check if already exist on tran
                    documentnumberitemsnothing.iddoc_num = dt_doc_num.Rows(0)("iddoc_num").ToString
                    documentnumberitemsnothing.doc_num = dt_doc_num.Rows(0)("doc_num").ToString

                    ' The SELECT's @iddoc_type parameter is cleared so that only @iddoc_num is
                    ' bound to the UPDATE that reuses this command.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                    cmd.Parameters.AddWithValue("@iddoc_num", documentnumberitemsnothing.iddoc_num)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                    cmd.Parameters.AddWithValue("@iddoc_num", dt_doc_num.Rows(0)("iddoc_num").ToString)
                    cmd.ExecuteNonQuery()
                    MsgBox("Already exist " & dt_doc_num.Rows(0)("doc_num").ToString)
                End If

            End If
            dt_doc_num = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try

        Return documentnumberitemsnothing

    End Function
    ''' <summary>
    ''' Tables.Clear drops the previous table so Fill builds a fresh "tran" table at index 0, the
    ''' one AddNewCheckVoucher adds its header row to; the select is filtered by project and
    ''' document type, with the document id parameter set to Nothing.
    ''' </summary>
    Private Sub FillData_Tran()

        Try

            Dim sqliddoc_num As String = Nothing

            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = sqliddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the shared stored procedure command and its input and bit output parameters;
    ''' Check_Tran_Exist only sets the input value and executes, so this must run before it.
    ''' </summary>
    Private Sub Set_Proc_Check_Tran_Exist()

        Try
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure
            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input
            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when proc_check_tran_exist's bit output says a tran already uses the document
    ''' id; a DBNull output or any error leaves the result False.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num As Object) As Boolean

        ' in year 2015 on 9/1 we decided to allow only 1 cv, 1 cr record per 'tran'

        Check_Tran_Exist = False

        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()
            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                Check_Tran_Exist = CType(myCommandTranExist.Parameters("@_tran_exist").Value, Boolean)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Function

    ''' <summary>
    ''' Reloads the voucher detail lines for one tran id; clearing the tables first keeps Tables(0)
    ''' pointing at the reloaded lines used by AddNewCheckVoucher and AddCheckItem.
    ''' </summary>
    Private Sub FillData_TranDetCV(ByVal id As Integer)

        Try
            myDataSetTranDetCV.Tables.Clear()
            myAdapterTranDetCV.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDetCV.Fill(myDataSetTranDetCV, "trandet")
            myBindingSourceTranDetCV.DataSource = myDataSetTranDetCV.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick the GL account to pay from; nothing happens on a posted loan or when the
    ''' detail grid is empty.
    ''' </summary>
    Private Sub SelectBank_Our()

        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            If fSelectGL.ShowDialog = DialogResult.OK Then

                Application.DoEvents()
                ' IDBank is set to 0 while IDBankGL takes the chosen GL id, which AddCheckItem
                ' uses as the account of its credit line.
                IDBank = 0
                IDBankGL = fSelectGL.Idgl4_return
                TextBoxBank.Text = fSelectGL.gl4_name_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBank.Click
        SelectBank_Our()
    End Sub

    ''' <summary>
    ''' Adds one credit line for the net proceeds to the open voucher and links the loan to it. It
    ''' does nothing without add rights, without a saved voucher (IDTran = 0), on a posted loan,
    ''' with no detail rows, or when the first grid row has no client.
    ''' </summary>
    Private Sub AddCheckItem()

        Dim ar_amount As Double = 0

        Try
            If Not gbAdminStatus And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If dgvTranDet.Rows.Count <= 0 Then
                Exit Sub
            End If

            If IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) Then
                Exit Sub
            End If

            ' Net proceeds text is rounded to cents, e.g. "1500.456" becomes 1500.46; non-numeric
            ' text throws and is reported by the Catch.
            ar_amount = Math.Round(CType(TextBoxNetProceeds.Text, Double), 2)

            If ar_amount > 0 Then

                Dim myrow As DataRow = myDataSetTranDetCV.Tables(0).NewRow()
                myrow("idtran") = IDTran
                myrow("idgl4") = IDBankGL
                myrow("debit") = 0
                myrow("credit") = ar_amount
                myDataSetTranDetCV.Tables(0).Rows.Add(myrow)
                myBindingSourceTranDetCV.EndEdit()
                myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))


                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

            Else
                MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Needs a bank in IDBank first; the chosen check's id is kept in IDCheck, which Delete_CV
    ''' later passes to ReSet_CheckUsed.
    ''' </summary>
    Private Sub SelectCheckNumber()

        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
                Exit Sub
            End If

            fSelectCheckNumber.idbank_our_pass = IDBank

            If fSelectCheckNumber.ShowDialog = DialogResult.OK Then

                Application.DoEvents()
                IDCheck = fSelectCheckNumber.idcheck_num_return
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonCheckNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click
        SelectCheckNumber()
    End Sub

    ''' <summary>
    ''' Same reload pattern as FillData_TranDetCV, for the check rows of one tran id.
    ''' </summary>
    Private Sub FillData_Check(ByVal id As Integer)

        Try
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        If CV_iddoc_num <> "" Then
            Dim fPV = New frmTranZALVATIA_View

            fPV.iddoc_num_pass = CV_iddoc_num

            fPV.ShowDialog()
            fPV.Dispose()

            ' RefreshLoan runs after the modal view closes, so anything changed there shows on
            ' this form.
            RefreshLoan()
        Else
            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Me.Text)
        End If

    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click

        Delete_CV()

    End Sub

    Private Sub Delete_CV() 'only delete transaction; transactiondetail are deleted via db fk

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Dim cmd As New MySqlCommand

        Try

            If CV_iddoc_num <> "" Then

                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    cmd.Connection = myConn
                    cmd.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    cmd.Parameters.AddWithValue("@idtran", CStr(IDTran))
                    cmd.ExecuteNonQuery()

                    ' After the tran row is deleted, the document number is released, the loan is
                    ' unlinked, the check is reset, and every voucher field is cleared so the form
                    ' shows no voucher.
                    DocumentUnUsed(CV_iddoc_num)

                    myDataSetLoan.Tables(0).Rows(0)("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ReSet_CheckUsed(IDCheck)

                    IDTran = 0
                    IDBank = 0
                    IDBankGL = 0
                    IDCheck = 0
                    CV_iddoc_num = ""
                    TextBoxBank.Text = ""
                    TextBoxCheckNumber.Text = ""
                    TextBoxCVDocNum.Text = ""

                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

                End If

            Else
                MsgBox("No voucher to delete.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the post-dated checks for the loan from its amortization schedule: existing PDC
    ''' rows for the loan are deleted and one check is written for each of the first N payment rows,
    ''' numbered upward from the first check number, inside one transaction that is rolled back on
    ''' an error.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click

        If Not gbAdminStatus And AddRight = False Then
            Exit Sub
        End If

        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' Row 0 of the amortization is the opening balance, not a payment.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < CType(TextBoxNumberCheckToIssue.Text, Double) Then
            ' Example: 13 schedule rows hold 12 payments, so a count of up to 12 passes and 13
            ' stops here.
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' A zero count is rejected after the range check; a fractional count passes and is rounded
        ' by CInt below, e.g. "2.5" gives 2 and "2.6" gives 3.
        If CType(TextBoxNumberCheckToIssue.Text, Double) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try

            ' Declining here exits before the transaction starts, so nothing is deleted.
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            'this will delete first all PDC'
            Dim cmd As New MySqlCommand
            cmd.Connection = myConn
            ' The delete is enlisted in this transaction through cmd.Transaction.
            myTransaction = myConn.BeginTransaction()
            cmd.Transaction = myTransaction
            cmd.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            cmd.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            Dim ama_dt = myDataSetAmortization.Tables(0)

            If ama_dt.Rows.Count > 0 Then

                myDataSetPDC.Tables(0).Clear()
                Dim strbank_account As String = Trim(TextBoxBankAccount.Text)
                ' Non-integer text throws here inside the Try, and the delete is rolled back.
                Dim intcheck_number As Integer = Trim(TextBoxCheckNumberPDC.Text)
                Dim stridbank As String = IDBankPDC
                Dim i = 0
                Dim intnumber As Integer = 0
                intnumber = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

                ' The loop starts at 1 to skip the opening-balance row, so schedule row i becomes
                ' check i. Example: first number 1001 and 3 checks give checks 1001, 1002 and 1003
                ' for the pay orders in rows 1 to 3.
                For i = 1 To intnumber

                    Dim stramount_paid As Double = 0
                    Dim strpay_order As String = ""
                    Dim strdate_due As String = ""
                    Dim principal As Double = 0
                    Dim interest As Double = 0

                    strpay_order = ama_dt.Rows(i).Item("pay_order")
                    strdate_due = ama_dt.Rows(i).Item("date_payment")
                    stramount_paid = CType(ama_dt.Rows(i).Item("amount"), Double)
                    principal = CType(ama_dt.Rows(i).Item("principal"), Double)
                    interest = CType(ama_dt.Rows(i).Item("interest"), Double)

                    Dim pdc_dt = myDataSetPDC.Tables(0)
                    Dim myrow As DataRow = pdc_dt.NewRow()
                    myrow("pay_no") = strpay_order
                    myrow("idbank") = stridbank
                    myrow("bank_account") = strbank_account
                    myrow("check_date") = strdate_due
                    myrow("check_number") = intcheck_number
                    myrow("check_amount") = stramount_paid
                    myrow("principal") = principal
                    myrow("interest") = interest
                    myrow("service_fee") = "0.00"
                    myrow("idloan") = Loan_ID
                    pdc_dt.Rows.Add(myrow)
                    pdc_dt = Nothing

                    intcheck_number = intcheck_number + 1

                Next

                Me.Validate()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                myTransaction.Commit()
                ' Cleared after the commit so the Catch block does not try to roll back a
                ' committed transaction if a later step throws.
                myTransaction = Nothing

                FillData_PDC()
                RefreshTotals()

            End If

            ama_dt = Nothing

        Catch ex As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads the loan's PDC rows and rebinds the grid to the fresh table.
    ''' </summary>
    Private Sub FillData_PDC()

        Try
            myDataSetPDC.Tables.Clear()
            myAdapterPDC.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterPDC.Fill(myDataSetPDC, "pdc")
            myBindingSourcePDC.DataSource = myDataSetPDC.Tables(0)

            DataGridViewPDC.DataSource = myBindingSourcePDC

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click

        Try

            If fSelectBankPDC.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                Application.DoEvents()
                ' IDBankPDC is the bank written into each check by ButtonCreatePDC_Click.
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Accepts only digits, backspace (8) and a single period (46) in the first PDC check number;
    ''' other keys are blanked. Nothing is filtered when the loan is posted.
    ''' </summary>
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If (Char.IsNumber(e.KeyChar) = False And (Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46)) Then
            e.KeyChar = ""
        End If
        If (Asc(e.KeyChar) = 46) Then
            If InStr(Me.TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If
    End Sub
End Class
