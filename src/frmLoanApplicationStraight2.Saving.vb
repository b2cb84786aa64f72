' Saves, adds and deletes one loan at a time, held as the single row Rows(0) of myDataSetLoan,
' with its comaker, transaction-detail and PDC tables saved through their own adapters in the same
' pass. A new loan starts either from StartingNumber, which passes the chosen starting document
' straight to AddNewRecord_Auto, or from ButtonAdd through AddNewRecord, which picks an unused
' document after that starting number. Both build a row of defaults, mark the document used and
' switch the form into add mode, where btnClose reads "Cancel" and the browse buttons are off.
' SaveDataTable writes everything back, reads the loan id into Loan_ID and restores browse mode.
' ButtonDelete_Click removes the loan, releases its document and writes an audit entry. The
' KeyPress and TextChanged handlers and Format_TextBox keep the numeric boxes in fixed-decimal
' form, and the shared decimal_point flag tells TextChanged whether the caret was left of the
' point.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic

Partial Public Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every step up to the button reset finishes; ButtonSave_Click shows
    ''' its success message only on True.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        ' Any exception skips the later assignment, so a failed save returns False.
        SaveDataTable = False

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Handles pending window messages so the wait cursor is drawn before the database work
            ' holds the thread.
            Application.DoEvents()
            ' Validate and then EndEdit on each binding source push the value still being edited
            ' in a bound control into its row; without them the last typed value could miss the
            ' save and HasChanges could stay False.
            Me.Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()

            ' Or evaluates all four checks, and a change in any one table runs all four Updates;
            ' an adapter whose table has no changed rows sends nothing.
            If myDataSetLoan.HasChanges() Or myDataSetComaker.HasChanges() Or myDataSetTranDet.HasChanges() Or myDataSetPDC.HasChanges() Then
                ' The loan table is written before the comaker, transaction-detail and PDC tables,
                ' and the loan id is read back only after all four Updates.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                ' A null idloan after the update means the new id did not come back into the row,
                ' so GetLastID supplies it and it is written into the row.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0)("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0)("idloan")

                ' Reapplies the fixed-decimal display to the text boxes after the saved values are
                ' back in the row.
                Format_TextBox()

            End If

            ' Puts back the browse-mode buttons that AddNewRecord and AddNewRecord_Auto turn off
            ' and ends add mode by showing "Close" again.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"

            SaveDataTable = True

        Catch ex As Exception

            ' The first pattern that matches picks the text, so a message containing both "Column"
            ' and "Duplicate" shows the empty-column warning; any other message is shown as it
            ' stands.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Ends with no message when the user has neither admin status nor the add right, and a
            ' loan marked posted is never saved from here.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' ButtonCalculateAmort2 gets the focus only after a save that returned True.
            If SaveDataTable() = True Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                ButtonCalculateAmort2.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' A new loan needs a starting number first, because the document picker begins its
            ' search from StartingNumber_iddoc_num.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim doc_num_pass As String = Nothing
            Dim iddoc_num_pass As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            ' Closing the picker with anything but OK leaves the current loan and every field
            ' untouched.
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                Application.DoEvents()
                iddoc_num_pass = fSelectDocumentUnused.iddoc_num_return
                doc_num_pass = fSelectDocumentUnused.doc_num_return

            Else
                Exit Sub
            End If


            Dim dDate As Date
            dDate = Me.DateTimePickerDocDate.Value

            ' Clears the ids and text boxes of the previous loan so nothing of it carries into the
            ' new one.
            IDTran = 0
            IDBank = 0
            IDBankGL = 0
            IDCheck = 0

            TextBoxBank.Text = ""
            TextBoxCheckNumber.Text = ""
            TextBoxCVDocNum.Text = ""
            TextBoxCurrentAmortization.Text = ""
            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            ' Zero marks a loan that is not yet saved; SaveDataTable sets the real id after the
            ' first save.
            Loan_ID = 0
            ' Clearing the table first makes the new row the only row, Rows(0), which
            ' SaveDataTable, SelectClient and ButtonDelete_Click address by index.
            myDataSetLoan.Tables(0).Clear()
            Dim drNewRow As System.Data.DataRow = Me.myDataSetLoan.Tables(0).NewRow
            drNewRow("idproject") = ProjectID
            drNewRow("iddoc_num") = iddoc_num_pass
            drNewRow("doc_num") = doc_num_pass
            drNewRow("doc_date") = dDate
            drNewRow("idgl4") = DBNull.Value
            drNewRow("idclient") = DBNull.Value
            drNewRow("idusers") = gsUserID

            drNewRow("idloan_charges_type") = DBNull.Value
            drNewRow("loan_amount") = 0
            drNewRow("interest_rate") = 0
            drNewRow("service_rate") = 0
            drNewRow("amortization") = 0
            drNewRow("numberpayment") = 0
            drNewRow("idmodepayment") = 3
            drNewRow("principal") = 0
            drNewRow("interest") = 0
            drNewRow("service_fee") = 0
            drNewRow("service_amortize") = False
            drNewRow("terms") = 0
            drNewRow("date_granted") = dDate
            drNewRow("first_paydate") = dDate
            drNewRow("maturity") = dDate
            drNewRow("notes") = DBNull.Value


            drNewRow("released") = False
            drNewRow("restructured") = False
            drNewRow("litigation") = False
            drNewRow("closed") = False
            drNewRow("diminishing") = True
            drNewRow("addon") = True
            drNewRow("deducted") = False
            drNewRow("posted") = False
            drNewRow("cancelled") = False
            ' Takes the creation time from GetServerDate rather than from the local clock.
            drNewRow("date_created") = GetServerDate()
            drNewRow("loan_status") = DBNull.Value
            drNewRow("loan_balance") = 0
            drNewRow("interest_forward") = 0
            drNewRow("declining") = False
            drNewRow("payroll") = True
            drNewRow("service_add_on") = False
            drNewRow("service_amount") = 0
            drNewRow("share_amort") = 0
            drNewRow("savings_amort") = 0

            myDataSetLoan.Tables(0).Rows.Add(drNewRow)


            ' The document number is marked used as soon as the row exists, before any save;
            ' ButtonDelete_Click releases it again with DocumentUnUsed.
            Call DocumentUsed(iddoc_num_pass)
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication

            Format_TextBox()

            ' Empties the amortization, comaker and transaction-detail tables so the new loan
            ' starts with no lines.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True

            ' Enters add mode: only Save and the loan-editing buttons stay on until SaveDataTable
            ' restores the others.
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ButtonCalculateAmort.Enabled = True
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            RefreshTotals_Amortization()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Works like AddNewRecord but takes the document id and number as arguments instead of opening
    ''' the picker, and also turns on ButtonSetDate.
    ''' </summary>
    Private Sub AddNewRecord_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' StartingNumber fills this box before calling here, so the check stops the call only
            ' when the returned number is empty.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If
            IDTran = 0
            IDBank = 0
            IDBankGL = 0
            IDCheck = 0

            TextBoxBank.Text = ""
            TextBoxCheckNumber.Text = ""
            TextBoxCVDocNum.Text = ""
            TextBoxCurrentAmortization.Text = ""

            Dim sKey As String
            Dim sName As String
            Dim dDate As Date
            sKey = iddoc_num_pass
            sName = doc_num_pass
            dDate = Me.DateTimePickerDocDate.Value

            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            Loan_ID = 0
            myDataSetLoan.Tables(0).Clear()
            Dim drNewRow As System.Data.DataRow = Me.myDataSetLoan.Tables(0).NewRow
            drNewRow("idproject") = ProjectID
            drNewRow("iddoc_num") = sKey
            drNewRow("doc_num") = sName


            drNewRow("doc_date") = dDate
            drNewRow("idgl4") = DBNull.Value
            drNewRow("idclient") = DBNull.Value
            drNewRow("idusers") = gsUserID

            drNewRow("idloan_charges_type") = DBNull.Value
            drNewRow("loan_amount") = 0
            drNewRow("interest_rate") = 0
            drNewRow("service_rate") = 0
            drNewRow("amortization") = 0
            drNewRow("numberpayment") = 0
            drNewRow("idmodepayment") = 3
            drNewRow("principal") = 0
            drNewRow("interest") = 0
            drNewRow("service_fee") = 0
            drNewRow("service_amortize") = False
            drNewRow("terms") = 0
            drNewRow("date_granted") = dDate
            drNewRow("first_paydate") = dDate
            drNewRow("maturity") = dDate
            drNewRow("notes") = DBNull.Value

            drNewRow("released") = False
            drNewRow("restructured") = False
            drNewRow("litigation") = False
            drNewRow("closed") = False
            drNewRow("diminishing") = True
            drNewRow("addon") = True
            drNewRow("deducted") = False
            drNewRow("posted") = False
            drNewRow("cancelled") = False
            drNewRow("date_created") = GetServerDate()
            drNewRow("loan_status") = DBNull.Value
            drNewRow("loan_balance") = 0
            drNewRow("interest_forward") = 0
            drNewRow("declining") = False
            drNewRow("payroll") = True
            drNewRow("service_add_on") = False
            drNewRow("service_amount") = 0
            drNewRow("share_amort") = 0
            drNewRow("savings_amort") = 0

            myDataSetLoan.Tables(0).Rows.Add(drNewRow)


            Call DocumentUsed(iddoc_num_pass)
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication

            Format_TextBox()

            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True

            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ButtonCalculateAmort.Enabled = True
            ButtonSetDate.Enabled = True
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            RefreshTotals_Amortization()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            ' Only admin status allows a delete; the add right alone is not enough, and posted
            ' loans cannot be deleted.
            If gbAdminStatus = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + vbYesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                ' The document id and the loan number are read before RemoveCurrent, while the row
                ' and its bound text still exist.
                Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")
                Dim record_reference As String = "#" + Me.TextBoxLoanNumber.Text


                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                ' The Update sends the removed row to the database as a delete.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False
                Call DocumentUnUsed(iddoc_num)

                ' The audit text joins the reference and the date; for loan number 125 it reads
                ' "#125 / " followed by the date in yyyy-MMM-dd form.
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = record_reference
                audit_activity = "DELETED"
                audit_str = audit_reference + " / " + audit_doc_date
                Add_Audit_Trail(audit_activity, "LOAN", audit_str)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' The chosen starting number is shown in the text box, kept in StartingNumber_iddoc_num for
    ''' later adds, and used at once as the document of a new loan.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog() = DialogResult.OK Then
                Application.DoEvents()
                Me.TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
                AddNewRecord_Auto(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Writes the picked client into Rows(0), so a loan row must exist; with an empty table the
    ''' index fails and the catch shows the message.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If fSelectClient.ShowDialog() = DialogResult.OK Then
                Application.DoEvents()

                myDataSetLoan.Tables(0).Rows(0)("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0)("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0)("idclient") = fSelectClient.Idclient_return

                ' Client_ID keeps the same id outside the row.
                Client_ID = fSelectClient.Idclient_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try

            ' Lets through only digits, backspace (code 8) and the dot; setting KeyChar to Chr(0)
            ' drops any other key.
            If Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8) And _
            (Asc(e.KeyChar) <> Asc(".")) Then
                e.KeyChar = Chr(0)
            End If
            If Asc(e.KeyChar) = Asc(".") Then
                ' A second dot is dropped, so the text holds at most one decimal point.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = Chr(0)
                ' A dot typed into an already formatted value selects the digits after its point, so
                ' the next digits overwrite the cents. For example, "1,000.00" then "." then "5"
                ' gives "1,000.5".
                If TextBoxLoanAmount.Text.Length > 2 AndAlso InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    ' InStr counts from 1, so its value used as the 0-based SelectionStart puts
                    ' the caret just after the dot; for "1,000.00" InStr gives 6, the selection
                    ' starts at 6 and runs 2 characters over "00".
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If
            ' Runs before the typed key is inserted. With no dot InStr returns 0 and the flag
            ' becomes True; in "1,000.00" a caret at 5 gives False and a caret at 6 gives True.
            Dim iDecPos As Integer = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            Dim iCurPos As Integer = TextBoxLoanAmount.SelectionStart
            If iCurPos < iDecPos Then
                ' decimal_point is one field shared by the loan amount and terms handlers;
                ' TextBoxTerms_TextChanged reformats only while it is False.
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Reformats each non-empty box in place: amounts to 2 decimals, number of payments to 0,
    ''' interest rate to 6 and service fee rate to 4, with a leading zero and parentheses for
    ''' negatives, so 0.5 in the interest rate box becomes "0.500000".
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            'Total and Balance

            If Not TextBoxTotalLoanAmount.Text = "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True)

            'Loan Application fields
            If Not TextBoxLoanAmount.Text = "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True)
            ' CDbl on text that is not a number throws, and the catch then skips every box after
            ' the one that failed.
            If Not TextBoxTerms.Text = "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
            If Not TextBoxNumberPayment.Text = "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True) 'numberpayment-not dbl
            If Not TextBoxInterestRate.Text = "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 6, TriState.True, TriState.True)
            If Not TextBoxServiceFeeRate.Text = "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True)
            If Not TextBoxAmortization.Text = "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True)
            If Not TextBoxPrincipal.Text = "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True)
            If Not TextBoxInterest.Text = "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True)
            If Not TextBoxServiceFee.Text = "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True)
            If Not TextBoxSalary.Text = "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True)
            If Not TextBoxPaySlipdeduction.Text = "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True)
            If Not TextBoxPrincipalForward.Text = "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True)
            If Not TextBoxInterestForward.Text = "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True)
            If Not TextBoxServiceFeeFixAmt.Text = "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as the loan amount box, but a second dot selects the last iD0 characters
    ''' instead of the text after the dot.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try

            Dim iD0 As Integer = 2
            Dim iDecPos As Integer
            Dim iCurPos As Integer
            If Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8) And _
            (Asc(e.KeyChar) <> Asc(".")) Then
                e.KeyChar = Chr(0)
            End If
            If Asc(e.KeyChar) = Asc(".") Then
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = Chr(0)
                ' For "12.00" the selection starts at 3 and covers "00"; the flag below then sees
                ' caret 3 against dot position 3 and becomes True, so TextChanged leaves the cents
                ' alone while they are typed.
                If TextBoxTerms.Text.Length > iD0 AndAlso InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - iD0
                    TextBoxTerms.SelectionLength = iD0
                End If
            End If
            iDecPos = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            iCurPos = TextBoxTerms.SelectionStart
            If iCurPos < iDecPos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxTerms.LostFocus
        ' Only numeric text is reformatted, so a value that is not a number stays as typed without
        ' raising an error.
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
    End Sub

    Private Sub TextBoxTerms_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            Dim iD0 As Integer = 2
            ' Reformats only while the caret is left of the decimal point, as recorded by the last
            ' KeyPress.
            If Len(TextBoxTerms.Text) > 0 AndAlso decimal_point = False Then
                TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), iD0, TriState.True, TriState.True)
                ' Puts the caret just left of the point, Length minus 3, so further digits go into
                ' the whole part; typing 4 before the point of "123.00" gives "1,234.00" with the
                ' caret at 5.
                TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (iD0 + 1)
                TextBoxTerms.SelectionLength = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


End Class
