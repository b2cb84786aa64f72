' Handles the voucher and post-dated check (PDC) side of a restructured loan through shared form
' state: IDTran, IDBank, IDBankGL, IDCheck, CV_iddoc_num, Loan_ID and the Posted checkbox, which
' makes most handlers return early. Bank and check-number dialogs fill the IDs, AddCheckItem saves
' a credit line for the net proceeds and links the loan to the transaction, and Delete_CV undoes
' that link and clears the IDs. PDC creation replaces the loan's PDC rows with one row per
' amortization payment, numbering checks in sequence. Grid handlers then let single PDC rows be
' re-banked or re-totalled. Set_Proc_Check_Tran_Exist must run before Check_Tran_Exist, because
' the latter looks up parameters by name.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the shared stored-procedure command once, with the input parameter for the document
    ''' number and the output bit that reports whether a transaction exists.
    ''' </summary>
    Private Sub Set_Proc_Check_Tran_Exist()

        Try
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure

            ' Check_Tran_Exist assigns this parameter's real value before each execution.
            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input

            ' The output value is only readable after ExecuteNonQuery, which is why
            ' Check_Tran_Exist reads it straight after running the command.
            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Starts as False and becomes True only when the procedure returns a non-null true bit. A null
    ''' output or any exception leaves the result False, and an exception also shows a message box,
    ''' so callers cannot tell "no transaction" from "lookup failed".
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean

        Check_Tran_Exist = False


        Try
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()

            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                Check_Tran_Exist = CBool(myCommandTranExist.Parameters("@_tran_exist").Value)
            End If

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Function

    ''' <summary>
    ''' Clearing the tables before Fill makes Tables(0) the freshly loaded "trandet" table, so the
    ''' binding source always points at the current transaction's voucher lines.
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
    ''' Takes the chosen GL account into IDBankGL and clears IDBank. SelectCheckNumber refuses to
    ''' run while IDBank is 0.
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
    ''' Adds one voucher line that credits the rounded net proceeds to the chosen bank GL account.
    ''' It saves at once, then saves the loan row's link to IDTran. It needs add rights or admin
    ''' status, an open transaction, an unposted state, existing transaction detail rows and a
    ''' client on the first grid row.
    ''' </summary>
    Private Sub AddCheckItem()

        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' This checks the main transaction detail set, not the voucher set that receives the
            ' new row.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If dgvTranDet.Rows.Count > 0 Then

                If IsDBNull(dgvTranDet.Rows(0).Cells("idclient").Value) = False Then

                    Dim NetProceeds As Double = 0.0
                    ' Rounded to two places before the zero test, so "1234.567" is credited as
                    ' 1234.57. Non-numeric text makes CDbl throw, and the Catch shows the error.
                    NetProceeds = Math.Round(CDbl(TextBoxNetProceeds.Text), 2)

                    If NetProceeds > 0 Then

                        Dim rowNew As DataRow
                        rowNew = myDataSetTranDetCV.Tables(0).NewRow()
                        rowNew("idtran") = IDTran
                        rowNew("idgl4") = IDBankGL
                        rowNew("debit") = 0
                        rowNew("credit") = NetProceeds
                        myDataSetTranDetCV.Tables(0).Rows.Add(rowNew)
                        myBindingSourceTranDetCV.EndEdit()
                        ' The adapter writes only the pending change, which is the single added
                        ' row, so each call saves exactly one new credit line.
                        myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                        ' Row 0 is taken as the loan being edited. Storing IDTran here is what
                        ' Delete_CV later clears.
                        myDataSetLoan.Tables(0).Rows(0).Item("idtran") = IDTran
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    Else

                        MsgBox("Net Proceeds must be greater the zero.", MsgBoxStyle.Information, Me.Text)

                    End If

                End If

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Needs a bank in IDBank, which is passed to the dialog before it opens. On OK the returned
    ''' check id and number are kept in IDCheck and the text box.
    ''' </summary>
    Private Sub SelectCheckNumber()

        Try

            If CheckBoxPosted.Checked = True Then

                Exit Sub
            End If

            If dgvTranDet.RowCount <= 0 Then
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
    ''' Reloads the check table for one transaction, using the same clear-then-fill pattern, so
    ''' Tables(0) is always the new result.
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

    ''' <summary>
    ''' An empty CV_iddoc_num means no voucher exists. RefreshLoan runs after the viewer closes,
    ''' whatever the dialog result.
    ''' </summary>
    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        If CV_iddoc_num <> "" Then

            Dim fv As New frmTranZALVATIA_View
            fv.iddoc_num_pass = CV_iddoc_num
            fv.ShowDialog()
            fv.Dispose()

            RefreshLoan()

        Else

            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Me.Text)

        End If

    End Sub

    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click

        Delete_CV()

    End Sub

    ''' <summary>
    ''' Deletes the voucher transaction, marks its document number unused, clears the loan's link
    ''' and resets the check's used state, in that order. It then clears every voucher ID and text
    ''' box. The command is created outside the Try so Finally can always dispose it.
    ''' </summary>
    Private Sub Delete_CV()

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Dim myCommand As New MySqlCommand

        Try

            If CV_iddoc_num <> "" Then

                Dim Mess As MsgBoxResult = MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text)

                If Mess = MsgBoxResult.Yes Then

                    myCommand.Connection = myConn
                    myCommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    ' IDTran identifies the row. CV_iddoc_num being non-empty is the only
                    ' existence test made here.
                    myCommand.Parameters.AddWithValue("@idtran", IDTran)
                    myCommand.ExecuteNonQuery()
                    DocumentUnUsed(CV_iddoc_num)

                    ' Setting DBNull keeps the loan row from pointing at the transaction that was
                    ' just deleted.
                    myDataSetLoan.Tables(0).Rows(0).Item("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ReSet_CheckUsed(IDCheck)

                    ' Clearing these makes View report "not yet created" and a second Delete
                    ' report "No voucher to delete."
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

            myCommand.Dispose()

        End Try


    End Sub

    ''' <summary>
    ''' Validation order matters: the loan must exist, the schedule must be computed, then the
    ''' inputs are checked. The count test relies on IsNumeric passing first, since CDbl would throw
    ''' on text that is not numeric.
    ''' </summary>
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click

        If gbAdminStatus = False And AddRight = False Then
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

        ' The number of checks cannot be more than the number of payments (row 0 of the
        ' amortization is the opening balance).
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < CDbl(TextBoxNumberCheckToIssue.Text) Then
            ' Example: 13 amortization rows allow 12 checks, so "12" passes and "13" is rejected.
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim myTransaction As MySqlTransaction = Nothing
        Try

            If MsgBox("Create PDC. Continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' All existing PDCs for the loan are removed before generating, so creating PDCs again
            ' replaces them rather than adding to them. The delete runs before any new row is
            ' built, in one transaction with their save, so if generation fails the old PDCs stay.
            Dim myCommand As New MySqlCommand
            myCommand.Connection = myConn
            myTransaction = myConn.BeginTransaction()
            myCommand.Transaction = myTransaction
            myCommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()


            ' Reading row i of the schedule for check i keeps each PDC aligned with its payment
            ' number, date and split.
            With myDataSetAmortization.Tables(0)

                If .Rows.Count > 0 Then

                    myDataSetPDC.Tables(0).Clear()

                    Dim bank_account As String = Trim(TextBoxBankAccount.Text)
                    ' Converted to Integer, so leading zeros typed in the box are lost: "00150" is
                    ' numbered 150, 151, and so on.
                    Dim check_num As Integer = Trim(TextBoxCheckNumberPDC.Text)
                    Dim bank_id As String = IDBankPDC

                    Dim check_amount As Double = 0
                    Dim pdc_count As Integer = 0

                    pdc_count = CDbl(TextBoxNumberCheckToIssue.Text)

                    ' Starts at 1 so the opening-balance row 0 is skipped. A count of 3 uses
                    ' schedule rows 1 to 3.
                    For i As Integer = 1 To pdc_count

                        Dim check_date As String = ""
                        Dim pay_num As String = ""

                        check_amount = 0
                        Dim pr As Double = 0
                        Dim it As Double = 0

                        pay_num = .Rows(i)("pay_order")
                        check_date = .Rows(i)("date_payment")
                        check_amount = CDbl(.Rows(i)("amount"))
                        pr = CDbl(.Rows(i)("principal"))
                        it = CDbl(.Rows(i)("interest"))

                        With myDataSetPDC.Tables(0)

                            Dim pdc_row As DataRow
                            pdc_row = .NewRow


                            pdc_row("pay_no") = pay_num
                            pdc_row("idbank") = bank_id
                            pdc_row("bank_account") = bank_account
                            pdc_row("check_date") = check_date
                            pdc_row("check_number") = check_num
                            pdc_row("check_amount") = check_amount
                            pdc_row("principal") = pr
                            pdc_row("interest") = it
                            ' Service fee starts at zero, so check_amount equals the schedule
                            ' amount until the fee is edited in the grid.
                            pdc_row("service_fee") = "0.00"

                            pdc_row("idloan") = Loan_ID

                            .Rows.Add(pdc_row)

                        End With

                        ' Each check gets the next number: a start of 1001 with three checks gives
                        ' 1001, 1002 and 1003.
                        check_num = check_num + 1

                    Next

                    ' Validate and EndEdit push any pending grid edit into the table before the
                    ' adapter saves.
                    Me.Validate()
                    myBindingSourcePDC.EndEdit()

                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    myTransaction.Commit()
                    ' Cleared after Commit so the Catch never tries to roll back a committed
                    ' transaction if a later refresh throws.
                    myTransaction = Nothing

                    FillData_PDC()

                    RefreshTotals()

                End If

            End With

        Catch ex As Exception

            ' Undoes the PDC delete and any rows written inside the transaction when a step fails
            ' before Commit.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Reloads the PDC rows for Loan_ID and rebinds the grid, so the grid shows what was saved,
    ''' including any database-assigned values.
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

    ''' <summary>
    ''' The chosen bank id is kept in IDBankPDC, which ButtonCreatePDC writes into every generated
    ''' row.
    ''' </summary>
    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try

            If fSelectBankPDC.ShowDialog = DialogResult.OK Then
                Application.DoEvents()
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When the loan is posted the handler returns before filtering, so keys are not restricted.
    ''' </summary>
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        ' Only digits, backspace (code 8) and the period (code 46) pass this test; any other
        ' character has its KeyChar overwritten.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ""
        End If

        If Asc(e.KeyChar) = 46 Then
            ' InStr returns a position, and a non-zero position counts as True, so a second period
            ' is refused: after "12." another "." is dropped.
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes check_amount for the current row as principal plus interest plus service fee,
    ''' each rounded to two places and with null treated as 0. Example: 1000.004, 250.5 and 15 give
    ''' 1000.00 + 250.50 + 15.00 = 1265.50. Only the grid cell changes here.
    ''' </summary>
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        Dim total As Double = 0.00
        With DataGridViewPDC
            Dim p As Double = 0.00
            Dim i As Double = 0.00
            Dim s As Double = 0.00

            p = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            i = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            If Not IsDBNull(.CurrentRow.Cells("service_fee").Value) Then s = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)

            total = Math.Round(total + s, 2)

            .CurrentRow.Cells("check_amount").Value = p + i + s

        End With
    End Sub

    ''' <summary>
    ''' Acts only when the bank name cell is selected. The chosen bank is written to the bound row
    ''' and saved at once.
    ''' </summary>
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        With DataGridViewPDC.CurrentRow

            If .Cells("bankname").Selected = True Then

                If fSelectBankPDC.ShowDialog = DialogResult.OK Then

                    Application.DoEvents()


                    With myDataSetPDC.Tables(0)

                        ' The binding source's current row is the edited row, even when the
                        ' grid is sorted or filtered.
                        CType(myBindingSourcePDC.Current, DataRowView).Row.Item("idbank") = fSelectBankPDC.Idbank_return
                        CType(myBindingSourcePDC.Current, DataRowView).Row.Item("bankname") = fSelectBankPDC.bankname_return


                    End With

                    ' Commits the pending row edit so the adapter sees the new bank values.
                    Me.Validate()
                    myBindingSourcePDC.EndEdit()

                    myAdapterPDC.Update(myDataSetPDC.Tables(0))

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox for every cell. The handler is removed first so it is
    ''' never attached twice, then added back only for the service_fee and check_amount columns,
    ''' leaving other columns unfiltered.
    ''' </summary>
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With DataGridViewPDC

                Dim eTextBox As TextBox = CType(e.Control, TextBox)

                RemoveHandler eTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler eTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter on the bank name cell opens the same bank picker as a double-click and saves at once.
    ''' </summary>
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Enter

                With DataGridViewPDC.CurrentRow

                    If .Cells("bankname").Selected = True Then

                        If fSelectBankPDC.ShowDialog = DialogResult.OK Then

                            Application.DoEvents()


                            With myDataSetPDC.Tables(0)

                                CType(myBindingSourcePDC.Current, DataRowView).Row.Item("idbank") = fSelectBankPDC.Idbank_return
                                CType(myBindingSourcePDC.Current, DataRowView).Row.Item("bankname") = fSelectBankPDC.bankname_return


                            End With

                            Me.Validate()
                            myBindingSourcePDC.EndEdit()

                            myAdapterPDC.Update(myDataSetPDC.Tables(0))

                        End If

                    End If

                End With

                ' Suppressing the key stops Enter from also moving the grid to the next row. This
                ' happens for every Enter while unposted, not only on the bank name cell.
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same digit, backspace and single-period filter as the PDC check number box.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If


        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ""
        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box until a value is typed, so the count is never left blank
    ''' when focus moves away.
    ''' </summary>
    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        If TextBoxNumberCheckToIssue.Text = "" Then
            e.Cancel = True
        End If
    End Sub
End Class
